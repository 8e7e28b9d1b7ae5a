' Gathers the nested types of ArticoliManager that handle barcodes, simple item value sets,
' article column definitions, an article exception and the Spezzato record. Barcode rows are read,
' counted, inserted and deleted through short-lived connections. NuovoBarcode ties these together:
' it resolves an article ID, rejects a barcode that another article already holds, then inserts
' it. Spezzato keeps one row in memory. Its constructors call Init and then load by ID or by
' article and category, ScriviDB inserts or updates depending on whether an ID has been assigned,
' and its price properties derive band prices and discounts from the five stored band values.
' Apart from the counter lookup in getIdSpezzato, which uses the default open connection, every
' query opens its own connection inside a Using block.
Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports DorvoRio.fendalia.common.MyCastDB

Namespace Manager
Partial Public Class ArticoliManager


#Region " Metodi e Funzioni "

    ''' <summary>
    ''' Handles the class's own ImportazioneCompletata event with an empty body, so raising the
    ''' event does nothing here beyond what other subscribers do.
    ''' </summary>
    Private Sub ArticoliManager_ImportazioneCompletata() Handles Me.ImportazioneCompletata

    End Sub

    ''' <summary>
    ''' Receives progress as Avanzamento out of Totale for the ImportazioneInCorso event; the body
    ''' is empty, so the progress values are ignored here.
    ''' </summary>
    Private Sub ArticoliManager_ImportazioneInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles Me.ImportazioneInCorso

    End Sub


#End Region

    ''' <summary>
    ''' Barcode degli articoli (tabella Barcode): un articolo può averne più d'uno, il primo è quello
    ''' dell'articolo.
    ''' </summary>
    Public Class BarcodeManager

        ''' <summary>
        ''' One row of the Barcode table: an article ID paired with a barcode text. Instances come
        ''' either from RilevaBarcodesArticolo, built from query results, or from NuovoBarcode,
        ''' which builds one just before InsertBarcode writes it.
        ''' </summary>
        Public Class Barcode
            Public IDArticolo As String
            ''' <summary>
            ''' Not Nothing right after construction, because the main constructor replaces a
            ''' Nothing barcode with an empty string.
            ''' </summary>
            Public Barcode As String

            ''' <summary>
            ''' Both shorter constructors chain to the two-argument one, so the Nothing-to-empty
            ''' rule for the barcode is applied in one place.
            ''' </summary>
            Public Sub New()
                Me.New(Nothing, "")
            End Sub
            Public Sub New(ByVal strBarcode As String)
                Me.New(Nothing, strBarcode)
            End Sub
            Public Sub New(ByVal strIDArticolo As String, ByVal strBarcode As String)
                IDArticolo = strIDArticolo
                Barcode = If(strBarcode, "")
            End Sub

            ''' <summary>
            ''' Returns only the barcode text, so a list of these objects displays barcodes rather
            ''' than the type name.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return Barcode
            End Function

            ''' <summary>Associa il barcode all'articolo, se non gli è già associato.</summary>
            Public Sub InsertBarcode()
                ' The existence test and the insert run as one SQL batch. If the IDArticolo and
                ' Barcode pair already exists, nothing is written and no error is raised, so
                ' calling this twice for the same pair leaves a single row.
                Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim cmd As DbCommand = NuovoCommand("IF NOT EXISTS (SELECT 1 FROM Barcode WHERE IDArticolo = @IDArticolo AND Barcode = @Barcode) " & _
                        "INSERT INTO Barcode (IDArticolo, Barcode, UserIns, DataIns, UserMod, DataMod) VALUES (@IDArticolo, @Barcode, @Utente, @Ora, @Utente, @Ora)", cn)
                    cmd.Parameters.Add(NuovoParametro("@IDArticolo", tipiDati.Testo, 50))
                    cmd.Parameters.Add(NuovoParametro("@Barcode", tipiDati.Testo, 50))
                    ' The same @Utente and @Ora values fill both the insertion and the
                    ' modification columns, so a new row starts with identical creation and
                    ' modification stamps.
                    cmd.Parameters.Add(NuovoParametro("@Utente", tipiDati.Testo, 50))
                    cmd.Parameters.Add(NuovoParametro("@Ora", tipiDati.Data, 50))
                    cmd.Parameters("@IDArticolo").Value = IDArticolo
                    cmd.Parameters("@Barcode").Value = Barcode
                    cmd.Parameters("@Utente").Value = CurrentUser.GetInstance.Nome
                    ' Now is the local time of the machine running this code; it becomes DataIns,
                    ' which RilevaBarcodesArticolo later sorts on.
                    cmd.Parameters("@Ora").Value = Now
                    cmd.ExecuteNonQuery()
                End Using
            End Sub

            ''' <summary>Barcode dell'articolo, nell'ordine di inserimento.</summary>
            Public Shared Function RilevaBarcodesArticolo(ByVal art As Articolo) As List(Of Barcode)
                ' The list is returned empty, not Nothing, when the article has no barcodes.
                Dim lst As New List(Of Barcode)
                Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' Ordering by DataIns puts the earliest inserted barcode first; rows with
                    ' equal DataIns have no defined order among themselves.
                    Dim cmd As DbCommand = NuovoCommand("SELECT Barcode FROM Barcode WHERE IDArticolo = @IDArticolo ORDER BY DataIns", cn)
                    cmd.Parameters.Add(NuovoParametro("@IDArticolo", tipiDati.Testo, 50))
                    cmd.Parameters("@IDArticolo").Value = art.IdArticolo
                    Using dr As DbDataReader = cmd.ExecuteReader
                        While dr.Read
                            ' Every object carries art.IdArticolo rather than a value read from
                            ' the row, since the query already filters on that ID; dr(0).ToString
                            ' turns a NULL column into an empty string.
                            lst.Add(New Barcode(art.IdArticolo, dr(0).ToString))
                        End While
                    End Using
                End Using
                Return lst
            End Function

            ''' <summary>Quanti articoli, escluso IDArticoloEscluso, hanno già questo barcode.</summary>
            Public Shared Function countArticoliperBarcode(ByVal strBarcode As String, ByVal IDArticoloEscluso As String) As Integer
                Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' COUNT(DISTINCT IDArticolo) counts articles, not rows. If article B holds the
                    ' barcode twice and article C once, and the excluded article is A, the result
                    ' is 2.
                    Dim cmd As DbCommand = NuovoCommand("SELECT COUNT(DISTINCT IDArticolo) FROM Barcode WHERE Barcode = @Barcode AND IDArticolo <> @IDArticolo", cn)
                    cmd.Parameters.Add(NuovoParametro("@Barcode", tipiDati.Testo, 50))
                    cmd.Parameters.Add(NuovoParametro("@IDArticolo", tipiDati.Testo, 50))
                    cmd.Parameters("@Barcode").Value = strBarcode
                    ' A Nothing exclusion becomes an empty string. Only rows whose IDArticolo is
                    ' empty or NULL are then left out, so every article with a real ID is counted.
                    cmd.Parameters("@IDArticolo").Value = If(IDArticoloEscluso, "")
                    ' ExecuteScalar returns the single COUNT value, and CInt narrows it to
                    ' Integer.
                    Return CInt(cmd.ExecuteScalar)
                End Using
            End Function
        End Class

        ''' <summary>Toglie il barcode dall'articolo; restituisce quante associazioni sono state tolte.</summary>
        Public Function EliminaBarcode(ByVal strBarcode As String, ByVal IDArticolo As String) As Integer
            ' Deletes only rows matching both the barcode and the article, so the same barcode on
            ' other articles is untouched; a result of 0 means the pair was not present.
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim cmd As DbCommand = NuovoCommand("DELETE FROM Barcode WHERE Barcode = @Barcode AND IDArticolo = @IDArticolo", cn)
                cmd.Parameters.Add(NuovoParametro("@Barcode", tipiDati.Testo, 50))
                cmd.Parameters.Add(NuovoParametro("@IDArticolo", tipiDati.Testo, 50))
                cmd.Parameters("@Barcode").Value = strBarcode
                cmd.Parameters("@IDArticolo").Value = IDArticolo
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Associa il barcode all'articolo con codice, taglia e colore dati. Falso se l'articolo non
        ''' esiste, il barcode è vuoto o già associato a un altro articolo.
        ''' </summary>
        Public Function NuovoBarcode(ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal strBarcode As String) As Boolean
            ' An empty or Nothing barcode is rejected before any database call.
            If String.IsNullOrEmpty(strBarcode) Then Return False
            ' Resolves code, size and colour into an article ID. An empty or Nothing result ends
            ' the method with False before any barcode query runs.
            Dim id As String = ArticoliManager.getIDArticolo(Articolo, Taglia, Colore)
            ' The count leaves out the target article itself. If article A already has barcode 123
            ' and 123 is added to A again, the count is 0, InsertBarcode's existence test skips
            ' the insert, and the method still returns True. If 123 belongs to article B, the
            ' count is 1 and False is returned.
            If String.IsNullOrEmpty(id) OrElse Barcode.countArticoliperBarcode(strBarcode, id) > 0 Then Return False
            Dim b As New Barcode(id, strBarcode)
            b.InsertBarcode()
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Plain holder for an article ID, a price, a quantity and an optional description, with no
    ''' database access; the three constructors differ only in which of these they set.
    ''' </summary>
    Public Class EtichettaArticolo

        Private mIDArticolo As String
        Private mPrezzo As Decimal
        Private mQta As Integer
        Private mDescrizione As String

#Region "Properties"

        Public Property IDArticolo() As String
            Get
                Return mIDArticolo
            End Get
            Set(ByVal Value As String)
                mIDArticolo = Value
            End Set
        End Property
        Public Property Prezzo() As Decimal
            Get
                Return mPrezzo
            End Get
            Set(ByVal Value As Decimal)
                mPrezzo = Value
            End Set
        End Property

        Public Property Qta() As Integer
            Get
                Return mQta
            End Get
            Set(ByVal Value As Integer)
                mQta = Value
            End Set
        End Property

        Public Property Descrizione() As String
            Get
                Return mDescrizione
            End Get
            Set(ByVal Value As String)
                mDescrizione = Value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Leaves Descrizione as Nothing.
        ''' </summary>
        Public Sub New(ByVal idArticolo As String, ByVal prezzo As Decimal, ByVal Qta As Integer)
            mIDArticolo = idArticolo
            mPrezzo = prezzo
            mQta = Qta
        End Sub

        Public Sub New(ByVal idArticolo As String, ByVal prezzo As Decimal, ByVal Qta As Integer, ByVal appDescrizione As String)
            mIDArticolo = idArticolo
            mPrezzo = prezzo
            mQta = Qta
            mDescrizione = appDescrizione
        End Sub
        ''' <summary>
        ''' Quantity defaults to 1 when not given, and Descrizione stays Nothing.
        ''' </summary>
        Public Sub New(ByVal idArticolo As String, ByVal prezzo As Decimal)
            mIDArticolo = idArticolo
            mPrezzo = prezzo
            mQta = 1
        End Sub
    End Class

#Region " Struttura CampoArticolo"

    ''' <summary>
    ''' Describes one article column by name, MyCastDB data type and length. Each shared function
    ''' builds a fresh list on every call, so a caller may change the returned list without
    ''' affecting later calls.
    ''' </summary>
    Private Class CampoArticoloDB

#Region " Dichiarazioni "

        Public nome As String
        Public tipo As MyCastDB.tipiDati
        Public lunghezza As Integer

#End Region

#Region " Costruttori "

        ''' <summary>
        ''' Length defaults to 50. Every list entry below passes it explicitly, including the
        ''' integer and decimal columns, where it is also 50.
        ''' </summary>
        Public Sub New(ByVal appNome As String, ByVal appTipo As MyCastDB.tipiDati, Optional ByVal appLen As Integer = 50)
            nome = appNome
            tipo = appTipo
            lunghezza = appLen
        End Sub

        ''' <summary>
        ''' Leaves nome as Nothing and lunghezza as 0, so a caller using this constructor must set
        ''' all three fields itself.
        ''' </summary>
        Public Sub New()

        End Sub

#End Region

        ''' <summary>
        ''' Returns 21 columns in a fixed order; Categoria and StampaInStagione are the only integer
        ''' columns, and all others are text of length 50.
        ''' </summary>
        Public Shared Function CampiDefault() As List(Of ArticoliManager.CampoArticoloDB)
            Dim lstRitorno As List(Of ArticoliManager.CampoArticoloDB) = New List(Of ArticoliManager.CampoArticoloDB)
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Collezione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Fascia", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Azione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Uscita", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Continuativo", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Anno", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Stagione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("NumStagione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Gruppo", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Marchio", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Linea", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Descrizione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Famiglia", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Sesso", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Tipologia", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Reparto", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Occasione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Tema", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Categoria", MyCastDB.tipiDati.Intero, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("StampaInStagione", MyCastDB.tipiDati.Intero, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Um", MyCastDB.tipiDati.Testo, 50))
            Return lstRitorno
        End Function
        ''' <summary>
        ''' Returns 14 text columns. TipoCodice, Fornitore, Modello and Composizione have length 5,
        ''' Note1 and Note2 have length 100, and the rest have length 50.
        ''' </summary>
        Public Shared Function CampiSingoloArticolo() As List(Of ArticoliManager.CampoArticoloDB)
            Dim lstRitorno As List(Of ArticoliManager.CampoArticoloDB) = New List(Of ArticoliManager.CampoArticoloDB)
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Collezione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Azione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Uscita", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Continuativo", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Anno", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Stagione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("NumStagione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Stato", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("TipoCodice", MyCastDB.tipiDati.Testo, 5))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Fornitore", MyCastDB.tipiDati.Testo, 5))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Modello", MyCastDB.tipiDati.Testo, 5))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Composizione", MyCastDB.tipiDati.Testo, 5))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Note1", MyCastDB.tipiDati.Testo, 100))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Note2", MyCastDB.tipiDati.Testo, 100))
            Return lstRitorno
        End Function
        ''' <summary>
        ''' Returns 13 columns; StampaInStagione is integer and every other column is text of length
        ''' 50.
        ''' </summary>
        Public Shared Function CampiComuni() As List(Of ArticoliManager.CampoArticoloDB)
            Dim lstRitorno As List(Of ArticoliManager.CampoArticoloDB) = New List(Of ArticoliManager.CampoArticoloDB)
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Gruppo", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Marchio", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Linea", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Descrizione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Famiglia", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Sesso", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Tipologia", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Reparto", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Occasione", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Tema", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("StampaInStagione", MyCastDB.tipiDati.Intero, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Tipo", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Um", MyCastDB.tipiDati.Testo, 50))
            Return lstRitorno
        End Function
        ''' <summary>
        ''' Returns 4 text columns, each of length 50.
        ''' </summary>
        Public Shared Function CampiPrivati() As List(Of ArticoliManager.CampoArticoloDB)
            Dim lstRitorno As List(Of ArticoliManager.CampoArticoloDB) = New List(Of ArticoliManager.CampoArticoloDB)
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Fascia", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("StatoPrezzo", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("StatoPrezzoClient", MyCastDB.tipiDati.Testo, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("LockArticolo", MyCastDB.tipiDati.Testo, 50))
            Return lstRitorno
        End Function
        ''' <summary>
        ''' Appends, in this order, CampiSingoloArticolo (14), CampiPrivati (4), CampiComuni (13)
        ''' and four more columns, giving 35 entries with no repeated names. Costo, Prezzo and CMP
        ''' are decimal, while Iva is text.
        ''' </summary>
        Public Shared Function TuttiICampi() As List(Of ArticoliManager.CampoArticoloDB)
            Dim lstRitorno As List(Of ArticoliManager.CampoArticoloDB) = New List(Of ArticoliManager.CampoArticoloDB)
            lstRitorno.AddRange(CampiSingoloArticolo)
            lstRitorno.AddRange(CampiPrivati)
            lstRitorno.AddRange(CampiComuni)
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Costo", MyCastDB.tipiDati.Decimale, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Prezzo", MyCastDB.tipiDati.Decimale, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("CMP", MyCastDB.tipiDati.Decimale, 50))
            lstRitorno.Add(New ArticoliManager.CampoArticoloDB("Iva", MyCastDB.tipiDati.Testo, 50))
            Return lstRitorno
        End Function
    End Class

#End Region

#Region " Eccezioni "
    ''' <summary>
    ''' Application exception that carries only a message; its single constructor hands
    ''' DescrizioneApp to ApplicationException with no inner exception.
    ''' </summary>
    Public Class ArticoloException
        Inherits ApplicationException

        ' Costruttori

        Public Sub New(ByVal DescrizioneApp As String)
            MyBase.New(DescrizioneApp)
        End Sub
    End Class

#End Region

    Partial Public Class Spezzato
        Implements System.ICloneable

#Region " Variabili "

        ''' <summary>
        ''' Serves both as the log category in getIdSpezzato and as the counter key that produces
        ''' new IdSpezzato values.
        ''' </summary>
        Private Const strChiave_log As String = "Spezzato"

        ''' <summary>
        ''' A negative value marks a record not yet saved. ImpostaNuovoSpezzato sets it to -1, and
        ''' ScriviDB inserts when it finds a negative ID and updates otherwise.
        ''' </summary>
        Private mIdSpezzato As Long
        Private mIdArticolo As String
        Private mDescrizione As String
        Private mCosto As Decimal
        ''' <summary>
        ''' Stored base price. The parameterless Prezzo getter can return a price-list value instead
        ''' of this field.
        ''' </summary>
        Private mPrezzo As Decimal
        ''' <summary>
        ''' The five band values Prezzo1 to Prezzo5 are read by FasciaPrezzo, PrezzoPerFascia and
        ''' ScontoPerFascia. A positive value means a fixed price, a value from 0 down to just above
        ''' -1 a percentage discount, and a value of -1 or below a discount by amount.
        ''' </summary>
        Private mPrezzo1 As Decimal
        Private mPrezzo2 As Decimal
        Private mPrezzo3 As Decimal
        Private mPrezzo4 As Decimal
        Private mPrezzo5 As Decimal
        Private mQuantita As Decimal
        ''' <summary>
        ''' Together with IdArticolo, this is the lookup key of the second loading constructor.
        ''' </summary>
        Private mCategoria As Long

        ''' <summary>
        ''' These command objects outlive any single call: each use rewrites their parameters and
        ''' attaches a fresh connection before executing. Every constructor calls Init before any of
        ''' them is used.
        ''' </summary>
        Private comCaricaSpezzato As DbCommand
        Private comNuovoSpezzato As DbCommand
        Private comAggiornaSpezzato As DbCommand
        Private comCaricaDaCategoria As DbCommand

#End Region

#Region " Proprietà "

        Public Property IdSpezzato() As Long
            Get
                Return mIdSpezzato
            End Get
            Set(ByVal Value As Long)
                mIdSpezzato = Value
            End Set
        End Property

        Public Property IdArticolo() As String
            Get
                Return mIdArticolo
            End Get
            Set(ByVal Value As String)
                mIdArticolo = Value
            End Set
        End Property

        Public Property Descrizione() As String
            Get
                Return mDescrizione
            End Get
            Set(ByVal Value As String)
                mDescrizione = Value
            End Set
        End Property

        Public Property Costo() As Decimal
            Get
                Return mCosto
            End Get
            Set(ByVal Value As Decimal)
                mCosto = Value
            End Set
        End Property

        Public Property Prezzo() As Decimal
            Get
                ' Outside the shop whose ID is SERVER (compared in upper case), and only when
                ' price-list pricing is enabled, the getter ignores mPrezzo and asks
                ' ListinoPrezziManager for today's price for this article and shop. The setter
                ' always writes mPrezzo, so the value read back can differ from the value set.
                ' ScriviDB saves this getter's result, so in that case the price-list value is the
                ' one stored.
                If Not CFGManager.IDNegozio.ToUpper = "SERVER" AndAlso CFGManager.GetPrezzoDaListino Then
                    Return ListinoPrezziManager.getPrezzo(CFGManager.IDNegozio, mIdArticolo, Now.Date, Decimal.One, False, 0)
                Else
                    Return mPrezzo
                End If
            End Get
            Set(ByVal Value As Decimal)
                mPrezzo = Value
            End Set
        End Property
        Public ReadOnly Property Prezzo(ByVal IDNegozio As String, Optional ByVal Data As Object = Nothing) As Decimal
            Get
                ' An empty shop ID or disabled price-list pricing returns the stored mPrezzo.
                ' Unlike the parameterless Prezzo, this overload gives the SERVER shop no special
                ' treatment.
                If String.IsNullOrEmpty(IDNegozio) OrElse Not CFGManager.GetPrezzoDaListino Then
                    Return mPrezzo
                Else
                    ' Today's date is used when no Data is given.
                    Dim dataPrezzo As Date = Now.Date
                    If Data IsNot Nothing Then
                        ' If Data does not parse, TryParse leaves dataPrezzo at Date.MinValue, so
                        ' today is used instead.
                        If Not Date.TryParse(Data, dataPrezzo) Then dataPrezzo = Now.Date
                    End If
                    Return ListinoPrezziManager.getPrezzo(IDNegozio, mIdArticolo, dataPrezzo, Decimal.One, False, 0)
                End If
            End Get
        End Property

        Public Property Prezzo1() As Decimal
            Get
                Return mPrezzo1
            End Get
            Set(ByVal Value As Decimal)
                mPrezzo1 = Value
            End Set
        End Property

        Public Property Prezzo2() As Decimal
            Get
                Return mPrezzo2
            End Get
            Set(ByVal Value As Decimal)
                mPrezzo2 = Value
            End Set
        End Property

        Public Property Prezzo3() As Decimal
            Get
                Return mPrezzo3
            End Get
            Set(ByVal Value As Decimal)
                mPrezzo3 = Value
            End Set
        End Property

        Public Property Prezzo4() As Decimal
            Get
                Return mPrezzo4
            End Get
            Set(ByVal Value As Decimal)
                mPrezzo4 = Value
            End Set
        End Property

        Public Property Prezzo5() As Decimal
            Get
                Return mPrezzo5
            End Get
            Set(ByVal Value As Decimal)
                mPrezzo5 = Value
            End Set
        End Property

        Public Property Quantita() As Decimal
            Get
                Return mQuantita
            End Get
            Set(ByVal Value As Decimal)
                mQuantita = Value
            End Set
        End Property

        Public Property Categoria() As Long
            Get
                Return mCategoria
            End Get
            Set(ByVal Value As Long)
                mCategoria = Value
            End Set
        End Property

        ''' <summary>
        ''' Reports whether a band is usable: it returns the requested band number when that band's
        ''' stored value is non-zero, otherwise 0. With Prezzo3 = 12.50, a request for 3 returns 3;
        ''' with Prezzo3 = 0 it returns 0; a request for 7 takes Case Else, whose value is 0, and
        ''' also returns 0.
        ''' </summary>
        Public ReadOnly Property FasciaPrezzo(ByVal FasciaPrezzoRichiesta As Integer) As Integer
            Get
                Dim prezzoScelto As Decimal?
                Select Case FasciaPrezzoRichiesta
                    Case 1
                        prezzoScelto = mPrezzo1
                    Case 2
                        prezzoScelto = mPrezzo2
                    Case 3
                        prezzoScelto = mPrezzo3
                    Case 4
                        prezzoScelto = mPrezzo4
                    Case 5
                        prezzoScelto = mPrezzo5
                    Case Else
                        prezzoScelto = 0
                End Select
                If prezzoScelto.HasValue Then
                    If prezzoScelto = 0 Then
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
        ''' Turns a band number into a unit price for quantity 1. A positive band value is returned
        ''' as is. Non-positive values are passed as discounts to Scontrino.CalcolaImporto against
        ''' the parameterless Prezzo. A band number outside 1 to 5 leaves prezzoScelto as Nothing
        ''' and falls through to the shop-and-date Prezzo overload.
        ''' </summary>
        Public ReadOnly Property PrezzoPerFascia(ByVal FasciaPrezzo As Integer, Optional ByVal IDNegozio As String = "", Optional ByVal Data As Object = Nothing) As Decimal
            Get
                Dim prezzoScelto As Decimal?
                Select Case FasciaPrezzo
                    Case 1
                        prezzoScelto = mPrezzo1
                    Case 2
                        prezzoScelto = mPrezzo2
                    Case 3
                        prezzoScelto = mPrezzo3
                    Case 4
                        prezzoScelto = mPrezzo4
                    Case 5
                        prezzoScelto = mPrezzo5
                    Case Else
                        prezzoScelto = Nothing
                End Select
                If prezzoScelto.HasValue Then
                    ' A stored 0, which ImpostaNuovoSpezzato gives every band, is not treated as a
                    ' fixed price of zero: it takes the percentage path with a discount of 0.
                    If prezzoScelto <= 0 Then
                        ' Both discount kinds go to CalcolaImporto in the same argument position,
                        ' and only the fraction is scaled by 100. For example, -0.15 and -15 both
                        ' pass 15, and -2.5 passes 2.5. IDNegozio and Data play no part on these
                        ' paths.
                        If Math.Abs(prezzoScelto.Value) < 1 Then
                            'Si intende uno sconto %
                            Return Scontrino.CalcolaImporto(1, Me.Prezzo, Math.Abs(prezzoScelto.Value) * 100, 0, "VEN", False)
                        Else
                            'Si intende uno sconto a valore
                            Return Scontrino.CalcolaImporto(1, Me.Prezzo, Math.Abs(prezzoScelto.Value), 0, "VEN", False)
                        End If
                    Else
                        'Prezzo fisso
                        Return prezzoScelto
                    End If
                Else
                    'Prezzo del singolo articolo
                    Return Me.Prezzo(IDNegozio, Data)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Returns the discount implied by a band, in the same units PrezzoPerFascia passes to
        ''' CalcolaImporto. For example, -0.15 gives 15 and -5 gives 5, while a stored 0, a positive
        ''' fixed price or a band number outside 1 to 5 all give 0.
        ''' </summary>
        Public ReadOnly Property ScontoPerFascia(ByVal FasciaPrezzo As Integer) As Decimal
            Get
                Dim prezzoScelto As Decimal?
                Select Case FasciaPrezzo
                    Case 1
                        prezzoScelto = mPrezzo1
                    Case 2
                        prezzoScelto = mPrezzo2
                    Case 3
                        prezzoScelto = mPrezzo3
                    Case 4
                        prezzoScelto = mPrezzo4
                    Case 5
                        prezzoScelto = mPrezzo5
                    Case Else
                        prezzoScelto = Nothing
                End Select
                If prezzoScelto.HasValue Then
                    If prezzoScelto <= 0 Then
                        If Math.Abs(prezzoScelto.Value) < 1 Then
                            'Si intende uno sconto %
                            Return Math.Abs(prezzoScelto.Value) * 100
                        Else
                            'Si intende uno sconto a valore
                            Return Math.Abs(prezzoScelto.Value)
                        End If
                    Else
                        'Prezzo fisso
                        Return 0
                    End If
                Else
                    'Prezzo del singolo articolo
                    Return 0
                End If
            End Get
        End Property
#End Region

#Region " Costruttori "

        ''' <summary>
        ''' Builds an unsaved record. Init runs first, ImpostaNuovoSpezzato sets IdSpezzato to -1
        ''' and clears every field, and the arguments are then assigned through the properties, so
        ''' the next ScriviDB inserts a new row.
        ''' </summary>
        Public Sub New(ByVal IdArticolo As String, ByVal Descrizione As String, ByVal Costo As Decimal, ByVal Prezzo As Decimal, ByVal Prezzo1 As Decimal, ByVal Prezzo2 As Decimal, ByVal Prezzo3 As Decimal, ByVal Prezzo4 As Decimal, ByVal Prezzo5 As Decimal, ByVal Quantita As Decimal, ByVal Categoria As Long)
            Init()
            ImpostaNuovoSpezzato()

            Me.IdArticolo = IdArticolo
            Me.Descrizione = Descrizione
            Me.Costo = Costo
            Me.Prezzo = Prezzo
            Me.Prezzo1 = Prezzo1
            Me.Prezzo2 = Prezzo2
            Me.Prezzo3 = Prezzo3
            Me.Prezzo4 = Prezzo4
            Me.Prezzo5 = Prezzo5
            Me.Quantita = Quantita
            Me.Categoria = Categoria
        End Sub

        ''' <summary>
        ''' Resets every field to the new-record state. The loading constructors call it when no ID
        ''' is given or no row is found, so a lookup that finds nothing yields an object that
        ''' ScriviDB would insert rather than update.
        ''' </summary>
        Private Sub ImpostaNuovoSpezzato()
            mIdSpezzato = -1
            mIdArticolo = Nothing
            mDescrizione = Nothing
            mCosto = 0
            mPrezzo = 0
            mPrezzo1 = 0
            mPrezzo2 = 0
            mPrezzo3 = 0
            mPrezzo4 = 0
            mPrezzo5 = 0
            mQuantita = 0
            mCategoria = 0
        End Sub

        ''' <summary>
        ''' Loads the row with the given ID. A negative ID skips the database and gives a new
        ''' record. A non-negative ID with no matching row also gives a new record, whose IdSpezzato
        ''' is -1 rather than lngId.
        ''' </summary>
        Public Sub New(ByVal lngId As Long)
            Dim rs As DbDataReader = Nothing

            Init()

            Try
                ' devo cercare nel DB 
                If lngId >= 0 Then
                    Using cn = SQLDatabase.getNewOpenConnection()

                        ' The reused command receives the ID and a fresh connection on every load,
                        ' because the connection it had before was closed by an earlier Using
                        ' block.
                        comCaricaSpezzato.Parameters("@IDSpezzato").Value = lngId
                        comCaricaSpezzato.Connection = cn

                        rs = comCaricaSpezzato.ExecuteReader

                        ' se alla prima lettura c'è un record allora accetto
                        If rs.Read Then
                            ' Here the ID comes from the argument, whereas the category
                            ' constructor reads it from the row.
                            mIdSpezzato = lngId
                            mIdArticolo = rs("IDArticolo").ToString
                            mDescrizione = rs("Descrizione").ToString
                            ' These columns are assigned straight from the reader, so a NULL in
                            ' any numeric column raises a cast error, which the Catch below wraps
                            ' with the requested ID.
                            mCosto = rs("Costo")
                            mPrezzo = rs("Prezzo")
                            mPrezzo1 = rs("Prezzo1")
                            mPrezzo2 = rs("Prezzo2")
                            mPrezzo3 = rs("Prezzo3")
                            mPrezzo4 = rs("Prezzo4")
                            mPrezzo5 = rs("Prezzo5")
                            mQuantita = rs("Quantita")
                            mCategoria = rs("Categoria")
                        Else
                            Me.ImpostaNuovoSpezzato()
                        End If

                        ' Closing here releases the reader before the connection's Using block
                        ' ends, so the Finally check finds it already closed and does nothing.
                        rs.Close()

                    End Using
                Else
                    Me.ImpostaNuovoSpezzato()
                End If
            Catch ex As Exception
                ' Any failure, including connection and conversion errors, is rethrown as a
                ' generic Exception whose message carries lngId and whose inner exception is the
                ' original error.
                Throw New Exception("Errore nel recupero dell'articolo Figlio con id='" & lngId & "'", ex)
            Finally
                ' chiudo il datareader solo se esiste ed è aperto

                If rs IsNot Nothing Then
                    If Not rs.IsClosed Then
                        rs.Close()
                    End If
                End If
            End Try
        End Sub



        ''' <summary>
        ''' Loads the first row returned for the article and category pair. If no row matches, the
        ''' object is reset to a new record, so IdArticolo and Categoria become Nothing and 0 rather
        ''' than the arguments given.
        ''' </summary>
        Public Sub New(ByVal strIdArticolo As String, ByVal lngCategoria As Long)
            Dim rs As DbDataReader = Nothing

            Init()

            Try
                'cerco nel DB 
                Using cn = SQLDatabase.getNewOpenConnection()

                    comCaricaDaCategoria.Parameters("@IDArticolo").Value = strIdArticolo
                    comCaricaDaCategoria.Parameters("@Categoria").Value = lngCategoria

                    comCaricaDaCategoria.Connection = cn

                    rs = comCaricaDaCategoria.ExecuteReader

                    ' se alla prima lettura c'è un record allora accetto
                    If rs.Read Then
                        ' IdSpezzato is read from the row here, so a later ScriviDB updates that
                        ' row instead of inserting a new one.
                        mIdSpezzato = rs("IDSpezzato")
                        mIdArticolo = rs("IDArticolo").ToString
                        mDescrizione = rs("Descrizione").ToString
                        mCosto = rs("Costo")
                        mPrezzo = rs("Prezzo")
                        mPrezzo1 = rs("Prezzo1")
                        mPrezzo2 = rs("Prezzo2")
                        mPrezzo3 = rs("Prezzo3")
                        mPrezzo4 = rs("Prezzo4")
                        mPrezzo5 = rs("Prezzo5")
                        mQuantita = rs("Quantita")
                        mCategoria = rs("Categoria")
                    Else
                        Me.ImpostaNuovoSpezzato()
                    End If

                    rs.Close()

                End Using
            Catch ex As Exception
                ' The wrapped error names both lookup keys, and the Finally block still closes a
                ' reader left open by the failure.
                Throw New Exception("Errore nel recupero dell'articolo Figlio con ID padre='" & strIdArticolo & "' e categoria='" & lngCategoria.ToString & "'", ex)
            Finally
                ' chiudo il datareader solo se esiste ed è aperto
                If rs IsNot Nothing Then
                    If Not rs.IsClosed Then
                        rs.Close()
                    End If
                End If
            End Try
        End Sub

#End Region

#Region " Metodi "

        ''' <summary>
        ''' Inserts when IdSpezzato is negative and updates otherwise. On insert, a new ID is drawn
        ''' from the counter before any row is written. mIdSpezzato takes that ID only after
        ''' ExecuteNonQuery succeeds, so a failed insert leaves the record negative, and a retry
        ''' draws another counter value.
        ''' </summary>
        Public Sub ScriviDB()
            Dim IdSpezzato As Long

            Try
                If Me.mIdSpezzato < 0 Then
                    IdSpezzato = Me.getIdSpezzato

                    comNuovoSpezzato.Parameters("@IDSpezzato").Value = IdSpezzato
                    comNuovoSpezzato.Parameters("@IDArticolo").Value = Me.IdArticolo
                    comNuovoSpezzato.Parameters("@Descrizione").Value = Me.Descrizione
                    comNuovoSpezzato.Parameters("@Costo").Value = Me.Costo
                    comNuovoSpezzato.Parameters("@Prezzo").Value = Me.Prezzo
                    comNuovoSpezzato.Parameters("@Prezzo1").Value = Me.Prezzo1
                    comNuovoSpezzato.Parameters("@Prezzo2").Value = Me.Prezzo2
                    comNuovoSpezzato.Parameters("@Prezzo3").Value = Me.Prezzo3
                    comNuovoSpezzato.Parameters("@Prezzo4").Value = Me.Prezzo4
                    comNuovoSpezzato.Parameters("@Prezzo5").Value = Me.Prezzo5
                    comNuovoSpezzato.Parameters("@Quantita").Value = Me.Quantita
                    comNuovoSpezzato.Parameters("@Categoria").Value = Me.Categoria
                    ' DataIns and UserIns are set only on insert, while DataMod and UserMod are
                    ' set only on update.
                    comNuovoSpezzato.Parameters("@DataIns").Value = Now
                    comNuovoSpezzato.Parameters("@UserIns").Value = CurrentUser.GetInstance.Nome

                    Using cn = SQLDatabase.getNewOpenConnection()

                        comNuovoSpezzato.Connection = cn

                        Try
                            Call comNuovoSpezzato.ExecuteNonQuery()
                            Me.mIdSpezzato = IdSpezzato

                        Catch ex As Exception
                            Throw New Exception("Errore nell'esecuzione della query di inserimento del Figlio '" & Me.mDescrizione & "'", ex)
                        End Try
                    End Using

                Else
                    comAggiornaSpezzato.Parameters("@IDArticolo").Value = Me.IdArticolo
                    comAggiornaSpezzato.Parameters("@Descrizione").Value = Me.Descrizione
                    comAggiornaSpezzato.Parameters("@Costo").Value = Me.Costo
                    comAggiornaSpezzato.Parameters("@Prezzo").Value = Me.Prezzo
                    comAggiornaSpezzato.Parameters("@Prezzo1").Value = Me.Prezzo1
                    comAggiornaSpezzato.Parameters("@Prezzo2").Value = Me.Prezzo2
                    comAggiornaSpezzato.Parameters("@Prezzo3").Value = Me.Prezzo3
                    comAggiornaSpezzato.Parameters("@Prezzo4").Value = Me.Prezzo4
                    comAggiornaSpezzato.Parameters("@Prezzo5").Value = Me.Prezzo5
                    comAggiornaSpezzato.Parameters("@Quantita").Value = Me.Quantita
                    comAggiornaSpezzato.Parameters("@Categoria").Value = Me.Categoria
                    comAggiornaSpezzato.Parameters("@DataMod").Value = Now
                    comAggiornaSpezzato.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                    ' The update is keyed on IdSpezzato as loaded; IdArticolo and Categoria are
                    ' passed as ordinary values alongside it.
                    comAggiornaSpezzato.Parameters("@IDSpezzato").Value = Me.IdSpezzato

                    Using cn = SQLDatabase.getNewOpenConnection()
                        comAggiornaSpezzato.Connection = cn

                        Try
                            Call comAggiornaSpezzato.ExecuteNonQuery()
                        Catch ex As Exception
                            Throw New Exception("Errore nell'esecuzione della query di inserimento del Figlio '" & Me.mDescrizione & "'", ex)
                        End Try
                    End Using
                End If
            Catch ex As Exception
                ' Errors from the counter, from parameter setup and from the inner Catch blocks
                ' all arrive here, so an insert or update failure reaches the caller wrapped
                ' twice, with the description in both messages.
                Throw New Exception("Errore nel Salvataggioper il Figlio '" & Me.mDescrizione & "'", ex)
            Finally

            End Try
        End Sub

        ''' <summary>
        ''' Draws the next number for the Spezzato key from ContatoreManager over the default open
        ''' connection. On failure it logs through MyLog and rethrows the error wrapped, so ScriviDB
        ''' never proceeds with a missing ID.
        ''' </summary>
        Public Function getIdSpezzato() As Long
            Try
                Return ContatoreManager.GetInstance.getLngContatore(SQLDatabase.getDefaultOpenConnection, strChiave_log)
            Catch ex As Exception
                MyLog.SystemError(strChiave_log, "Errore nella creazione chiave Spezzato", ex)
                Throw New Exception("Errore nella creazione chiave Spezzato", ex)
            End Try

        End Function
        ''' <summary>
        ''' MemberwiseClone makes a shallow copy. Value fields are duplicated, but the command
        ''' fields point to the same DbCommand objects, so a clone and its source set parameters and
        ''' connections on shared instances. IdSpezzato is copied as well, so saving a clone of a
        ''' stored record updates that same row.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return Me.MemberwiseClone()
        End Function
#End Region


    End Class

End Class
End Namespace
