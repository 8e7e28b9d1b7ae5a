' Defines a constructor for the nested Tirella class and the ScontoApplicabile class of
' ScontrinoManager. ScontoApplicabile holds a discount header plus two row lists, a filter list
' (Filtrosconti) and an application list (Applicasconti); it is either loaded through a LINQ to
' SQL ScontoDataContext by ID or created new with ID -1. AggiungiFiltro and AggiungiAppicazione
' replace the single row held in each list. Salva then inserts everything, taking new IDs from
' ContatoreManager counters, or updates the existing rows through SalvaFiltro and
' SalvaApplicazione. Saving reads only element 0 of each list, so both lists need a row before
' Salva runs.
Imports System.IO
Imports DorvoRio.fendalia
Imports DorvoRio.fendalia.common
Imports DorvoRio.fendalia.common.DBUtils
Imports DorvoRio.fendalia.common.Costanti
Imports DorvoRio.fendalia.common.MyStringUtil
Imports DorvoRio.fendalia.common.NumberUtil
Imports DorvoRio.fendalia.common.DateTimeUtil
Imports DorvoRio.fendalia.common.MyFileUtil
Imports DorvoRio.fendalia.common.ListUtil
Imports DorvoRio.fendalia.anagClientiFidelity.Costanti

Namespace Manager
Partial Public Class ScontrinoManager

    Partial Public Class Tirella

        Private mNote As String = ""

        Private mOperatore As String = ""

        ''' <summary>
        ''' Holds the constructor's Sync argument, which is "NEW" when the caller omits it.
        ''' </summary>
        Private mSyncCS As String = ""

        ''' <summary>
        ''' NrCassa falls back to -1 when omitted.
        ''' </summary>
        Public Sub New(ByVal IDNegozio As String, ByVal Data As Date, ByRef lstOfThread As List(Of Threading.Thread), Optional ByVal NrCassa As Integer = -1, Optional ByVal Sync As String = "NEW")

            ' Only the list reference is stored, so this instance and the caller share the same
            ' list object; ByRef would matter only if the caller's variable were reassigned here.
            myLstOfThread = lstOfThread

            mIDNegozio = IDNegozio
            mData = Data
            mNrCassa = NrCassa
            ' Starts with an empty ID list and zero totals, so the calculations below begin from a
            ' clean state on every construction.
            mListaIDScontrini = New List(Of Integer)
            mTotaleCONT = 0
            mTotalePOS = 0
            mTotaleCARTA = 0
            mTotaleASSEGNI = 0
            mTotaleALTRO = 0
            mSyncCS = Sync

            ' The setup calls come after every assignment, so mIDNegozio, mData, mNrCassa and the
            ' zeroed totals are already set when they run.
            Call init()
            CalcolaTotaleGiornata()
            CalcolaCapiGiornata()

        End Sub


    End Class


    Partial Public Class ScontoApplicabile

        ''' <summary>
        ''' -1 marks a discount not yet written, and Salva branches on it. When the ID constructor
        ''' finds no row, the field keeps the Integer default of 0.
        ''' </summary>
        Private mIDSconto As Integer

        Private mDescrizione As String

        ''' <summary>
        ''' Each Aggiungi method clears its list before adding one row, and Salva, SalvaFiltro and
        ''' SalvaApplicazione read only element 0.
        ''' </summary>
        Private mFiltro As List(Of Filtrosconti)
        Private mApplicazione As List(Of Applicasconti)

        ''' <summary>
        ''' Integer flag: a null database value is read as 0, and new discounts start at 1.
        ''' </summary>
        Private mAttivo As Integer

        Private mUserIns As String
        Private mDataIns As DateTime
        Private mUserMod As String
        Private mDataMod As DateTime

        Public ReadOnly Property IDSconto() As Integer

            Get
                Return mIDSconto
            End Get
        End Property

        Public Property Descrizione() As String

            Get
                Return mDescrizione
            End Get
            Set(ByVal Value As String)
                mDescrizione = Value
            End Set
        End Property


        ''' <summary>
        ''' Returns the list itself rather than a copy, so callers and Salva can change its rows in
        ''' place, for example when Salva assigns IDs to element 0.
        ''' </summary>
        Public ReadOnly Property FiltroSconto() As List(Of Filtrosconti)

            Get
                Return mFiltro
            End Get

        End Property


        Public ReadOnly Property ApplicazioneSconto() As List(Of Applicasconti)

            Get
                Return mApplicazione
            End Get

        End Property

        Public Property Attivo() As Integer

            Get
                Return mAttivo
            End Get
            Set(ByVal Value As Integer)
                mAttivo = Value
            End Set
        End Property

        Public ReadOnly Property UserIns() As String
            Get
                Return mUserIns
            End Get
        End Property
        Public ReadOnly Property DataIns() As DateTime
            Get
                Return mDataIns
            End Get
        End Property

        Public Property UserMod() As String
            Get
                Return mUserMod
            End Get

            Set(ByVal value As String)
                mUserMod = value
            End Set
        End Property
        Public Property DataMod() As DateTime
            Get
                Return mDataMod
            End Get

            Set(ByVal value As Date)
                mDataMod = value
            End Set
        End Property

        ''' <summary>
        ''' If no Sconto row has this ID, nothing is assigned: the ID stays 0 and both lists stay
        ''' Nothing. Salva would then take the update branch and only log that the row is missing.
        ''' </summary>
        Public Sub New(ByVal ID As Integer)

            ' Uses its own context instance, separate from the one Salva creates, so the rows
            ' loaded here are tracked by this context only.
            Dim dbsconti As New ScontoDataContext

            ' FirstOrDefault yields Nothing when no row matches, and the If below relies on that.
            Dim Sconto = (From elem In dbsconti.Sconto
                          Where (elem.IDSconto = ID)).FirstOrDefault

            If Not Sconto Is Nothing Then


                ' Loads the application rows whose IDApplicazione matches the header's. The filter
                ' rows below are matched the same way on IDFiltro.
                mApplicazione = (From elem In dbsconti.Applicasconti
                           Where (elem.IDApplicazione = Sconto.IDApplicazione)).ToList

                mFiltro = (From elem In dbsconti.Filtrosconti
                           Where (elem.IDFiltro = Sconto.IDFiltro)).ToList


                ' Attivo is nullable in the row, so null is turned into 0 here instead of being
                ' converted.
                If Sconto.Attivo IsNot Nothing Then

                    mAttivo = Sconto.Attivo
                Else
                    mAttivo = 0

                End If

                mDataIns = Sconto.DataIns
                ' Assigning Nothing to a DateTime gives DateTime.MinValue, so a row never modified
                ' reads back as that value, not as a missing date.
                If Sconto.DataMod IsNot Nothing Then
                    mDataMod = Sconto.DataMod
                Else
                    mDataMod = Nothing
                End If
                mDescrizione = Sconto.Descrizione
                ' The requested ID is stored only once the row has been found.
                mIDSconto = ID
                mUserIns = Sconto.UserIns
                mUserMod = Sconto.UserMod

            End If

        End Sub
        ''' <summary>
        ''' Builds an unsaved discount: ID -1, active, empty lists, and insert and modify stamps set
        ''' to the current user and the same instant.
        ''' </summary>
        Public Sub New(ByVal strDescrizione As String)
            mIDSconto = -1
            mDescrizione = strDescrizione
            mAttivo = 1
            mApplicazione = New List(Of Applicasconti)
            mFiltro = New List(Of Filtrosconti)
            mUserIns = CurrentUser.GetInstance.Nome
            mDataIns = Now
            mUserMod = mUserIns
            mDataMod = mDataIns


        End Sub

        ''' <summary>
        ''' Each criterion value comes paired with a Qta integer, and both are stored side by side
        ''' unchanged. The new row carries IDApplicazione -1, so a later save gives it a counter ID.
        ''' </summary>
        Public Sub AggiungiAppicazione(ByVal myIdArticolo As String, ByVal myQtaIdArticolo As Integer, ByVal myArticolo As String, ByVal myQtaArticolo As Integer, ByVal myTaglia As String, ByVal myQtaTaglia As Integer,
                                       ByVal myColore As String, ByVal myQtaColore As Integer, ByVal myGruppo As String, ByVal myQtaGruppo As Integer, ByVal myFamiglia As String, ByVal myQtaFamiglia As Integer,
                                       ByVal mySesso As String, ByVal myQtaSesso As Integer, ByVal myLinea As String, ByVal myQtaLinea As Integer, ByVal myContinuativo As String, ByVal myQtacontinuativo As Integer,
                                       ByVal myFascia As String, ByVal myQtaFascia As Integer, ByVal myReparto As String, ByVal myQtaReparto As Integer, ByVal myCosto As Decimal, ByVal myQtaCosto As Integer,
                                       ByVal myPrezzo As Decimal, ByVal myQtaPrezzo As Integer, ByVal myAnno As String, ByVal myQtaAnno As Integer, ByVal myStagione As String, ByVal myQtaStagione As Integer,
                                       ByVal myMarchio As String, ByVal myQtaMarchio As Integer, myCategoria As Integer, myQtaCategoria As Integer, myModello As String, myQtamodello As Integer,
                                       ByVal myComposizione As String, ByVal myQtacomposizione As Integer, ByVal myQta As Integer, ByVal mySconto As Decimal,
                                       ByVal myDescrizione As String, ByVal myNote As String)


            Dim Applicazione As New Applicasconti
            ' Takes the clock once so that DataIns and DataMod hold the same instant.
            Dim myNow As DateTime = Now


            Applicazione.IDApplicazione = -1
            Applicazione.IDArticolo = myIdArticolo
            Applicazione.QtaIDArticolo = myQtaIdArticolo
            Applicazione.Articolo = myArticolo
            Applicazione.QtaArticolo = myQtaArticolo
            Applicazione.Taglia = myTaglia
            Applicazione.QtaTaglia = myQtaTaglia
            Applicazione.Colore = myColore
            Applicazione.QtaColore = myQtaColore
            Applicazione.Gruppo = myGruppo
            Applicazione.QtaGruppo = myQtaGruppo
            Applicazione.Famiglia = myFamiglia
            Applicazione.QtaFamiglia = myQtaFamiglia
            Applicazione.Sesso = mySesso
            Applicazione.QtaSesso = myQtaSesso
            Applicazione.Linea = myLinea
            Applicazione.QtaLinea = myQtaLinea
            Applicazione.Continuativo = myContinuativo
            Applicazione.QtaContinuativo = myQtacontinuativo
            Applicazione.Fascia = myFascia
            Applicazione.QtaFascia = myQtaFascia
            Applicazione.Reparto = myReparto
            Applicazione.QtaReparto = myQtaReparto
            Applicazione.Costo = myCosto
            Applicazione.QtaCosto = myQtaCosto
            Applicazione.Prezzo = myPrezzo
            Applicazione.QtaPrezzo = myQtaPrezzo
            Applicazione.Anno = myAnno
            Applicazione.QtaAnno = myQtaAnno
            Applicazione.Stagione = myStagione
            Applicazione.QtaStagione = myQtaStagione
            Applicazione.Marchio = myMarchio
            Applicazione.QtaMarchio = myQtaMarchio
            Applicazione.Categoria = myCategoria
            Applicazione.QtaCategoria = myQtaCategoria
            Applicazione.Modello = myModello
            Applicazione.QtaModello = myQtamodello
            Applicazione.Composizione = myComposizione
            Applicazione.QtaComposizione = myQtacomposizione
            Applicazione.Qta = myQta
            Applicazione.Sconto = mySconto
            Applicazione.Descrizione = myDescrizione
            Applicazione.Note = myNote

            ' The user is read from the CurrentUser singleton at call time, not from the
            ' discount's own UserIns.
            Applicazione.UserIns = CurrentUser.GetInstance.Nome
            Applicazione.DataIns = myNow
            Applicazione.UserMod = CurrentUser.GetInstance.Nome
            Applicazione.DataMod = myNow

            ' Clearing first keeps exactly one application row, so a second call replaces the
            ' first instead of adding to it. This needs the list to exist, which is not the case
            ' after an ID constructor that found no row.
            mApplicazione.Clear()

            mApplicazione.Add(Applicazione)

        End Sub


        ''' <summary>
        ''' Mirrors AggiungiAppicazione for the filter row. In place of the quantity and discount
        ''' amount it takes myConteggio. The row gets IDFiltro -1 until it is saved.
        ''' </summary>
        Public Sub AggiungiFiltro(ByVal myIdArticolo As String, ByVal myQtaIdArticolo As Integer, ByVal myArticolo As String, ByVal myQtaArticolo As Integer, ByVal myTaglia As String, ByVal myQtaTaglia As Integer,
                                       ByVal myColore As String, ByVal myQtaColore As Integer, ByVal myGruppo As String, ByVal myQtaGruppo As Integer, ByVal myFamiglia As String, ByVal myQtaFamiglia As Integer,
                                       ByVal mySesso As String, ByVal myQtaSesso As Integer, ByVal myLinea As String, ByVal myQtaLinea As Integer, ByVal myContinuativo As String, ByVal myQtacontinuativo As Integer,
                                       ByVal myFascia As String, ByVal myQtaFascia As Integer, ByVal myReparto As String, ByVal myQtaReparto As Integer, ByVal myCosto As Decimal, ByVal myQtaCosto As Integer,
                                       ByVal myPrezzo As Decimal, ByVal myQtaPrezzo As Integer, ByVal myAnno As String, ByVal myQtaAnno As Integer, ByVal myStagione As String, ByVal myQtaStagione As Integer,
                                       ByVal myMarchio As String, ByVal myQtaMarchio As Integer, myCategoria As Integer, myQtaCategoria As Integer, myModello As String, myQtamodello As Integer,
                                       ByVal myComposizione As String, ByVal myQtacomposizione As Integer, myConteggio As Integer,
                                       ByVal myDescrizione As String, ByVal myNote As String)

            Dim Filtro As New Filtrosconti
            Dim myNow As DateTime = Now

            Filtro.IDFiltro = -1
            Filtro.IDArticolo = myIdArticolo
            Filtro.QtaIDArticolo = myQtaIdArticolo
            Filtro.Articolo = myArticolo
            Filtro.QtaArticolo = myQtaArticolo
            Filtro.Taglia = myTaglia
            Filtro.QtaTaglia = myQtaTaglia
            Filtro.Colore = myColore
            Filtro.QtaColore = myQtaColore
            Filtro.Gruppo = myGruppo
            Filtro.QtaGruppo = myQtaGruppo
            Filtro.Famiglia = myFamiglia
            Filtro.QtaFamiglia = myQtaFamiglia
            Filtro.Sesso = mySesso
            Filtro.QtaSesso = myQtaSesso
            Filtro.Linea = myLinea
            Filtro.QtaLinea = myQtaLinea
            Filtro.Continuativo = myContinuativo
            Filtro.QtaContinuativo = myQtacontinuativo
            Filtro.Fascia = myFascia
            Filtro.QtaFascia = myQtaFascia
            Filtro.Reparto = myReparto
            Filtro.QtaReparto = myQtaReparto
            Filtro.Costo = myCosto
            Filtro.QtaCosto = myQtaCosto
            Filtro.Prezzo = myPrezzo
            Filtro.QtaPrezzo = myQtaPrezzo
            Filtro.Anno = myAnno
            Filtro.QtaAnno = myQtaAnno
            Filtro.Stagione = myStagione
            Filtro.QtaStagione = myQtaStagione
            Filtro.Marchio = myMarchio
            Filtro.QtaMarchio = myQtaMarchio
            Filtro.Categoria = myCategoria
            Filtro.QtaCategoria = myQtaCategoria
            Filtro.Modello = myModello
            Filtro.QtaModello = myQtamodello
            Filtro.Composizione = myComposizione
            Filtro.Conteggio = myConteggio
            Filtro.QtaComposizione = myQtacomposizione
            Filtro.Descrizione = myDescrizione
            Filtro.Note = myNote


            Filtro.UserIns = CurrentUser.GetInstance.Nome
            Filtro.DataIns = myNow
            Filtro.UserMod = CurrentUser.GetInstance.Nome
            Filtro.DataMod = myNow


            ' Replaces any earlier filter, so mFiltro holds one row after this call.
            mFiltro.Clear()
            mFiltro.Add(Filtro)

        End Sub


        ''' <summary>
        ''' Writes the discount using ID -1 to choose insert or update. Both branches index element
        ''' 0 of both lists, so an empty list throws before anything is submitted.
        ''' </summary>
        Private Sub Salva()


            ' This context opens with the default connection, while each counter request below
            ' gets its own new connection.
            Dim dbsconti As New ScontoDataContext(SQLDatabase.getDefaultOpenConnection)

            If IDSconto = -1 Then

                Dim dbsconto As New Sconto

                ' The new ID is taken from the "Sconto" counter and stored in the object before
                ' any insert runs.
                mIDSconto = ContatoreManager.getInstance.getLngContatore(SQLDatabase.getNewOpenConnection, "Sconto")
                dbsconto.Attivo = Attivo
                dbsconto.DataIns = DataIns
                dbsconto.UserIns = UserIns

                dbsconto.DataMod = DataMod
                dbsconto.UserMod = UserMod
                dbsconto.Descrizione = Descrizione
                ' Only a row still marked -1 gets a counter ID, so an ID already assigned to the
                ' row is kept.
                If ApplicazioneSconto(0).IDApplicazione = -1 Then
                    ApplicazioneSconto(0).IDApplicazione = ContatoreManager.getInstance.getLngContatore(SQLDatabase.getNewOpenConnection, "ApplicaSconti")
                End If
                If FiltroSconto(0).IDFiltro = -1 Then
                    FiltroSconto(0).IDFiltro = ContatoreManager.getInstance.getLngContatore(SQLDatabase.getNewOpenConnection, "FiltroSconti")
                End If
                ' The header points at whatever IDs element 0 now holds, including ones just
                ' assigned above.
                dbsconto.IDApplicazione = ApplicazioneSconto(0).IDApplicazione
                dbsconto.IDFiltro = FiltroSconto(0).IDFiltro
                dbsconto.IDSconto = IDSconto


                ' The application and filter rows are submitted first, so the rows whose IDs the
                ' header refers to are already written when the header itself is inserted.
                dbsconti.Applicasconti.InsertOnSubmit(mApplicazione(0))

                dbsconti.Filtrosconti.InsertOnSubmit(mFiltro(0))
                dbsconti.SubmitChanges()

                ' A second SubmitChanges writes the header on its own, after the child rows.
                dbsconti.Sconto.InsertOnSubmit(dbsconto)
                dbsconti.SubmitChanges()


            Else

                ' The header is reread through this context so that changes to it are tracked and
                ' submitted here.
                Dim Sconto = (From app In dbsconti.Sconto
                        Where (app.IDSconto = Me.IDSconto)).FirstOrDefault


                If Sconto IsNot Nothing Then

                    Sconto.Attivo = mAttivo
                    ' UserMod and DataMod are restamped with the current user and time, ignoring
                    ' any values set through the properties.
                    Sconto.UserMod = CurrentUser.GetInstance.Nome
                    Sconto.DataMod = Now
                    Sconto.Descrizione = Descrizione

                    ' The filter and application are saved before the final SubmitChanges, which
                    ' writes the Sconto changes.
                    SalvaFiltro(dbsconti)
                    SalvaApplicazione(dbsconti)

                    ' The IDs are copied after the two calls because a row marked -1 receives its
                    ' new counter ID inside them. Example: a filter added with AggiungiFiltro gets
                    ' its ID in SalvaFiltro, and only then is it written onto the header.
                    Sconto.IDApplicazione = ApplicazioneSconto(0).IDApplicazione
                    Sconto.IDFiltro = FiltroSconto(0).IDFiltro

                    dbsconti.SubmitChanges()

                Else
                    ' A missing header is only logged, and nothing is thrown back to the caller.
                    MyLog.SystemError("SalvaSconto", "Errore: lo sconto non esiste ed è stato segnato come update.", Nothing)


                    'Scrivo un errore nel file....
                End If


            End If

        End Sub

        ''' <summary>
        ''' Inserts the filter row if it is marked -1. Otherwise it copies its values onto the row
        ''' read through dbsconti, so the passed context is the one that tracks and submits the
        ''' change.
        ''' </summary>
        Private Sub SalvaFiltro(ByRef dbsconti As ScontoDataContext)

            Dim app = FiltroSconto(0)

            If app.IDFiltro = -1 Then

                ' The "FiltroSconti" counter supplies the ID before the insert, and the row is
                ' submitted right away. That submission also writes any pending changes already
                ' tracked by the same context, such as the header edits made in Salva.
                app.IDFiltro = ContatoreManager.getInstance.getLngContatore(SQLDatabase.getNewOpenConnection, "FiltroSconti")
                dbsconti.Filtrosconti.InsertOnSubmit(app)
                dbsconti.SubmitChanges()

            Else

                ' The held row may belong to the constructor's context, so the matching row is
                ' fetched from dbsconti and its fields are overwritten rather than submitting the
                ' held object directly.
                Dim Filtro = (From elem In dbsconti.Filtrosconti
                     Where (elem.IDFiltro = app.IDFiltro)).FirstOrDefault

                If Filtro IsNot Nothing Then


                    Dim myNow As Date = Now


                    ' Copies the criteria, their Qta values, Conteggio, description and note.
                    ' UserIns and DataIns are left untouched, so the original insert stamp
                    ' survives updates.
                    Filtro.IDArticolo = app.IDArticolo
                    Filtro.QtaIDArticolo = app.QtaIDArticolo
                    Filtro.Articolo = app.Articolo
                    Filtro.QtaArticolo = app.QtaArticolo
                    Filtro.Taglia = app.Taglia
                    Filtro.QtaTaglia = app.QtaTaglia
                    Filtro.Colore = app.Colore
                    Filtro.QtaColore = app.QtaColore
                    Filtro.Gruppo = app.Gruppo
                    Filtro.QtaGruppo = app.QtaGruppo
                    Filtro.Famiglia = app.Famiglia
                    Filtro.QtaFamiglia = app.QtaFamiglia
                    Filtro.Sesso = app.Sesso
                    Filtro.QtaSesso = app.QtaSesso
                    Filtro.Linea = app.Linea
                    Filtro.QtaLinea = app.QtaLinea
                    Filtro.Continuativo = app.Continuativo
                    Filtro.QtaContinuativo = app.QtaContinuativo
                    Filtro.Fascia = app.Fascia
                    Filtro.QtaFascia = app.QtaFascia
                    Filtro.Reparto = app.Reparto
                    Filtro.QtaReparto = app.QtaReparto
                    Filtro.Costo = app.Costo
                    Filtro.QtaCosto = app.QtaCosto
                    Filtro.Prezzo = app.Prezzo
                    Filtro.QtaPrezzo = app.QtaPrezzo
                    Filtro.Anno = app.Anno
                    Filtro.QtaAnno = app.QtaAnno
                    Filtro.Stagione = app.Stagione
                    Filtro.QtaStagione = app.QtaStagione
                    Filtro.Marchio = app.Marchio
                    Filtro.QtaMarchio = app.QtaMarchio
                    Filtro.Categoria = app.Categoria
                    Filtro.QtaCategoria = app.QtaCategoria
                    Filtro.Modello = app.Modello
                    Filtro.QtaModello = app.QtaModello
                    Filtro.Composizione = app.Composizione
                    Filtro.Conteggio = app.Conteggio
                    Filtro.QtaComposizione = app.QtaComposizione
                    Filtro.Descrizione = app.Descrizione
                    Filtro.Note = app.Note

                    Filtro.UserMod = CurrentUser.GetInstance.Nome
                    Filtro.DataMod = myNow


                    ' Submits on the shared context, which also sends any other pending changes it
                    ' tracks.
                    dbsconti.SubmitChanges()

                Else
                    ' A missing row is only logged, and the caller's later SubmitChanges still
                    ' runs.
                    MyLog.SystemError("SalvaFiltro", "Errore: il Filtro non esiste ed è stato segnato come update.", Nothing)
                End If

            End If


        End Sub

        ''' <summary>
        ''' Counterpart of SalvaFiltro for the application row: it inserts when the row is marked
        ''' -1, and otherwise copies values onto the row read through dbsconti.
        ''' </summary>
        Private Sub SalvaApplicazione(ByRef dbsconti As ScontoDataContext)

            Dim app = ApplicazioneSconto(0)

            If app.IDApplicazione = -1 Then

                ' The "ApplicaSconti" counter provides the ID, and the insert is submitted at once
                ' on the shared context.
                app.IDApplicazione = ContatoreManager.getInstance.getLngContatore(SQLDatabase.getNewOpenConnection, "ApplicaSconti")
                dbsconti.Applicasconti.InsertOnSubmit(app)
                dbsconti.SubmitChanges()


            Else

                ' Looks the row up in dbsconti by ID, so the update is tracked by this context and
                ' not by the one that loaded the held row.
                Dim Applicazione = (From elem In dbsconti.Applicasconti
                                                  Where (elem.IDApplicazione = app.IDApplicazione)).FirstOrDefault

                If Applicazione IsNot Nothing Then

                    Dim myNow As Date = Now


                    ' Copies the criteria, their Qta values, description and note, and leaves the
                    ' insert stamps as they were.
                    Applicazione.IDArticolo = app.IDArticolo
                    Applicazione.QtaIDArticolo = app.QtaIDArticolo
                    Applicazione.Articolo = app.Articolo
                    Applicazione.QtaArticolo = app.QtaArticolo
                    Applicazione.Taglia = app.Taglia
                    Applicazione.QtaTaglia = app.QtaTaglia
                    Applicazione.Colore = app.Colore
                    Applicazione.QtaColore = app.QtaColore
                    Applicazione.Gruppo = app.Gruppo
                    Applicazione.QtaGruppo = app.QtaGruppo
                    Applicazione.Famiglia = app.Famiglia
                    Applicazione.QtaFamiglia = app.QtaFamiglia
                    Applicazione.Sesso = app.Sesso
                    Applicazione.QtaSesso = app.QtaSesso
                    Applicazione.Linea = app.Linea
                    Applicazione.QtaLinea = app.QtaLinea
                    Applicazione.Continuativo = app.Continuativo
                    Applicazione.QtaContinuativo = app.QtaContinuativo
                    Applicazione.Fascia = app.Fascia
                    Applicazione.QtaFascia = app.QtaFascia
                    Applicazione.Reparto = app.Reparto
                    Applicazione.QtaReparto = app.QtaReparto
                    Applicazione.Costo = app.Costo
                    Applicazione.QtaCosto = app.QtaCosto
                    Applicazione.Prezzo = app.Prezzo
                    Applicazione.QtaPrezzo = app.QtaPrezzo
                    Applicazione.Anno = app.Anno
                    Applicazione.QtaAnno = app.QtaAnno
                    Applicazione.Stagione = app.Stagione
                    Applicazione.QtaStagione = app.QtaStagione
                    Applicazione.Marchio = app.Marchio
                    Applicazione.QtaMarchio = app.QtaMarchio
                    Applicazione.Categoria = app.Categoria
                    Applicazione.QtaCategoria = app.QtaCategoria
                    Applicazione.Modello = app.Modello
                    Applicazione.QtaModello = app.QtaModello
                    Applicazione.Composizione = app.Composizione
                    Applicazione.QtaComposizione = app.QtaComposizione
                    Applicazione.Descrizione = app.Descrizione
                    Applicazione.Note = app.Note
                    Applicazione.UserMod = CurrentUser.GetInstance.Nome
                    Applicazione.DataMod = myNow

                    ' One submission writes the copied values together with the new UserMod and
                    ' DataMod.
                    dbsconti.SubmitChanges()
                Else
                    ' When no row has the stored ID, the update is skipped and only a log entry is
                    ' written.
                    MyLog.SystemError("SalvaFiltro", "Errore: il Filtro non esiste ed è stato segnato come update.", Nothing)
                End If

            End If

        End Sub

    End Class

End Class
End Namespace
