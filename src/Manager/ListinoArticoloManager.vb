' Manages price lists through a LINQ to SQL data context: a header record with a name, validity
' dates and an IDNegozio, plus detail rows that give each article's price, discount and quantity
' band. The nested listino and rigaListino classes are the in-memory form. getListino, duplica and
' getRigaListino build them by joining detail rows with article records, and the row setters flag
' a row as changed when a caller edits it. salva then writes the header first, inserts or updates
' the rows the caller passes as changed, deletes the removed ones, and copies the keys of inserted
' rows back. Every method uses the one context created in the constructor, so entities it loads
' stay tracked across calls on the same instance.
Imports System.Data.Linq.SqlClient
Imports DorvoRio.Manager.ArticoliManager

Namespace Manager

    Public Class ListinoArticoloManager

        ''' <summary>
        ''' In-memory header of a price list: key, name, validity range, IDNegozio and its detail
        ''' rows. The key can be set only through the constructor. righe is Nothing when that
        ''' optional argument is omitted.
        ''' </summary>
        Public Class listino
            Private _IDLIST As Long = Nothing
            Private _nome As String = Nothing
            Private _daData As Date = Nothing
            Private _AData As Date = Nothing
            Private _IDNegozio As String = Nothing
            Private _righe As List(Of rigaListino)
            ''' <summary>
            ''' Read-only, so the header key is fixed when the object is built; nuovo, duplica and
            ''' getListino decide it.
            ''' </summary>
            Public ReadOnly Property IDLIST() As Long
                Get
                    Return _IDLIST
                End Get
            End Property

            Public Property nome() As String
                Get
                    Return _nome
                End Get
                Set(ByVal value As String)
                    _nome = value
                End Set

            End Property

            Public Property daData() As Date
                Get
                    Return _daData
                End Get
                Set(ByVal value As Date)
                    _daData = value
                End Set
            End Property

            Public Property aData() As Date
                Get
                    Return _AData
                End Get
                Set(ByVal value As Date)
                    _AData = value
                End Set
            End Property

            Public Property IDNegozio() As String
                Get
                    Return _IDNegozio
                End Get
                Set(ByVal value As String)
                    _IDNegozio = value
                End Set
            End Property

            ''' <summary>
            ''' May be Nothing for a listino built without rows; nuovo, duplica and getListino
            ''' always supply a list, empty or not.
            ''' </summary>
            Public Property righe() As List(Of rigaListino)
                Get
                    Return _righe
                End Get
                Set(ByVal value As List(Of rigaListino))
                    _righe = value
                End Set
            End Property

            Public Sub New(ByVal IDLIST As Long, ByRef nome As String, ByVal DaData As Date, ByVal AData As Date, ByVal IDNegozio As String, Optional ByVal righe As List(Of rigaListino) = Nothing)
                _IDLIST = IDLIST
                _nome = nome
                _daData = DaData
                _AData = AData
                _IDNegozio = IDNegozio
                _righe = righe
            End Sub

        End Class

        ''' <summary>
        ''' One detail row of a price list, carrying the article's descriptive attributes
        ''' (description, size, colour, season and so on) next to the list's price data. The setters
        ''' for qtaMinVend, prezzo, prezzoAnagrafica, sconto, deduzione, daQta, aQta, note, magPerc,
        ''' magVal and przOrig raise modificato when the value differs, so the caller can tell which
        ''' rows to pass to salva. The key and article attribute setters leave the flag alone.
        ''' </summary>
        Public Class rigaListino
            Private _IDLISD As Long = Nothing
            Private _IDLIST As Long = Nothing
            Private _idArticolo As String = Nothing
            Private _codiceArticolo As String = Nothing
            Private _descrizioneArticolo As String = Nothing
            Private _statoArticolo As String = Nothing
            Private _tagliaArticolo As String = Nothing
            Private _coloreArticolo As String = Nothing
            Private _annoArticolo As String = Nothing
            Private _stagioneArticolo As String = Nothing
            Private _continuativoArticolo As String = Nothing
            Private _marchioArticolo As String = Nothing
            Private _fasciaArticolo As String = Nothing
            Private _repartoArticolo As String = Nothing
            Private _gruppoArticolo As String = Nothing
            Private _famigliaArticolo As String = Nothing
            Private _produttoreArticolo As String = Nothing
            Private _umArticolo As String = Nothing
            ''' <summary>
            ''' Default of 1 used by the parameterless constructor; the other constructors set it
            ''' explicitly, and the loaders always pass 1.
            ''' </summary>
            Private _pxcArticolo As Long = 1
            Private _qtaMinVend As Decimal = Nothing
            ''' <summary>
            ''' Base price taken from the article record; ScontoImposto measures prezzo against it.
            ''' </summary>
            Private _prezzoAnagrafica As Decimal = Nothing
            Private _prezzo As Decimal = Nothing
            Private _sconto As Decimal = Nothing
            Private _deduzione As Decimal = Nothing
            ''' <summary>
            ''' A row from the parameterless constructor applies from quantity 1 up to 999999.
            ''' getPrezzo and getRigaListino match a quantity q when DaQta &lt;= q &lt;= AQta.
            ''' </summary>
            Private _daQta As Decimal = 1
            Private _aQta As Decimal = 999999
            Private _note As String = Nothing
            ''' <summary>
            ''' _nuovo marks a row with no stored key. _modificato is sticky: once a setter raises
            ''' it, it stays True until it is assigned False explicitly, as salva does after
            ''' updating a stored row.
            ''' </summary>
            Private _nuovo As Boolean
            Private _modificato As Boolean
            Private _cancellato As Boolean
            ''' <summary>
            ''' These three values are copied to and from the detail record's MagPerc, MagVal and
            ''' PrzOrig columns by salva and the loaders, with no calculation in this class.
            ''' </summary>
            Private _magPerc As Decimal = Nothing
            Private _magVal As Decimal = Nothing
            Private _przOrig As Decimal = Nothing
            ''' <summary>
            ''' Key of the stored detail row; 0 means not yet saved, which salva treats as an
            ''' insert. Setting it does not change nuovo.
            ''' </summary>
            Public Property IDLISD() As Long
                Get
                    Return _IDLISD
                End Get
                Set(ByVal value As Long)
                    _IDLISD = value
                End Set

            End Property
            ''' <summary>
            ''' Key of the owning header. duplica sets it to 0 when the copy goes to a different
            ''' list code.
            ''' </summary>
            Public Property IDLIST() As Long
                Get
                    Return _IDLIST
                End Get
                Set(ByVal value As Long)
                    _IDLIST = value
                End Set
            End Property

            Public Property idArticolo() As String
                Get
                    Return _idArticolo
                End Get
                Set(ByVal value As String)
                    _idArticolo = value
                End Set

            End Property
            Public Property codiceArticolo() As String
                Get
                    Return _codiceArticolo
                End Get
                Set(ByVal value As String)
                    _codiceArticolo = value
                End Set

            End Property

            Public Property descrizioneArticolo() As String
                Get
                    Return _descrizioneArticolo
                End Get
                Set(ByVal value As String)
                    _descrizioneArticolo = value
                End Set

            End Property

            Public Property statoArticolo() As String
                Get
                    Return _statoArticolo
                End Get
                Set(ByVal value As String)
                    _statoArticolo = value
                End Set
            End Property

            Public Property tagliaArticolo() As String
                Get
                    Return _tagliaArticolo
                End Get
                Set(ByVal value As String)
                    _tagliaArticolo = value
                End Set
            End Property

            Public Property coloreArticolo() As String
                Get
                    Return _coloreArticolo
                End Get
                Set(ByVal value As String)
                    _coloreArticolo = value
                End Set
            End Property

            Public Property annoArticolo() As String
                Get
                    Return _annoArticolo
                End Get
                Set(ByVal value As String)
                    _annoArticolo = value
                End Set
            End Property

            Public Property stagioneArticolo() As String
                Get
                    Return _stagioneArticolo
                End Get
                Set(ByVal value As String)
                    _stagioneArticolo = value
                End Set
            End Property

            Public Property continuativoArticolo() As String
                Get
                    Return _continuativoArticolo
                End Get
                Set(ByVal value As String)
                    _continuativoArticolo = value
                End Set
            End Property

            Public Property famigliaArticolo() As String
                Get
                    Return _famigliaArticolo
                End Get
                Set(ByVal value As String)
                    _famigliaArticolo = value
                End Set
            End Property

            Public Property marchioArticolo() As String
                Get
                    Return _marchioArticolo
                End Get
                Set(ByVal value As String)
                    _marchioArticolo = value
                End Set
            End Property

            Public Property fasciaArticolo() As String
                Get
                    Return _fasciaArticolo
                End Get
                Set(ByVal value As String)
                    _fasciaArticolo = value
                End Set
            End Property

            Public Property repartoArticolo() As String
                Get
                    Return _repartoArticolo
                End Get
                Set(ByVal value As String)
                    _repartoArticolo = value
                End Set
            End Property

            Public Property gruppoArticolo() As String
                Get
                    Return _gruppoArticolo
                End Get
                Set(ByVal value As String)
                    _gruppoArticolo = value
                End Set
            End Property

            Public Property produttore() As String
                Get
                    Return _produttoreArticolo
                End Get
                Set(ByVal value As String)
                    _produttoreArticolo = value
                End Set
            End Property

            Public Property UM() As String
                Get
                    Return _umArticolo
                End Get
                Set(ByVal value As String)
                    _umArticolo = value
                End Set
            End Property

            Public Property PXC() As Long
                Get
                    Return _pxcArticolo
                End Get
                Set(ByVal value As Long)
                    _pxcArticolo = value
                End Set
            End Property

            Public Property qtaMinVend() As Decimal
                Get
                    Return _qtaMinVend
                End Get
                Set(ByVal value As Decimal)
                    ' The comparison runs only while the row is still unmodified, so one differing
                    ' assignment keeps the flag set even if the old value is restored later.
                    ' Setting a price of 10 to 12 and then back to 10 still leaves modificato
                    ' True.
                    If Not _modificato Then
                        _modificato = value <> _qtaMinVend
                    End If
                    _qtaMinVend = value
                End Set
            End Property

            Public Property prezzo() As Decimal
                Get
                    Return _prezzo
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _prezzo
                    End If
                    _prezzo = value
                End Set
            End Property

            Public Property prezzoAnagrafica() As Decimal
                Get
                    Return _prezzoAnagrafica
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _prezzoAnagrafica
                    End If
                    _prezzoAnagrafica = value
                End Set
            End Property

            Public Property sconto() As Decimal
                Get
                    Return _sconto
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _sconto
                    End If
                    _sconto = value
                End Set
            End Property

            Public Property deduzione() As Decimal
                Get
                    Return _deduzione
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _deduzione
                    End If
                    _deduzione = value
                End Set
            End Property

            Public Property daQta() As Decimal
                Get
                    Return _daQta
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _daQta
                    End If
                    _daQta = value
                End Set
            End Property

            Public Property aQta() As Decimal
                Get
                    Return _aQta
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _aQta
                    End If
                    _aQta = value
                End Set
            End Property

            Public Property note() As String
                Get
                    Return _note
                End Get
                Set(ByVal value As String)
                    If Not _modificato Then
                        ' VB string comparison treats Nothing as an empty string, so changing a
                        ' note from Nothing to "" does not mark the row as modified.
                        _modificato = value <> _note
                    End If
                    _note = value
                End Set
            End Property

            Public Property nuovo() As Boolean
                Get
                    Return _nuovo
                End Get
                Set(ByVal value As Boolean)
                    _nuovo = value
                End Set
            End Property

            ''' <summary>
            ''' Assigning False here is the only way to clear the flag that the tracked setters
            ''' raise.
            ''' </summary>
            Public Property modificato() As Boolean
                Get
                    Return _modificato
                End Get
                Set(ByVal value As Boolean)
                    _modificato = value
                End Set
            End Property

            Public Property cancellato() As Boolean
                Get
                    Return _cancellato
                End Get
                Set(ByVal value As Boolean)
                    _cancellato = value
                End Set
            End Property

            ''' <summary>
            ''' Discount implied by the row price against the article's base price, as a whole
            ''' percentage. For example, prezzo 80 against prezzoAnagrafica 100 gives 100 - 80 = 20,
            ''' and a price of 120 gives -20. A zero base price returns 0 instead of dividing by
            ''' zero. The Decimal result is converted to Integer on return, which rounds half to
            ''' even, so 33.5 becomes 34.
            ''' </summary>
            Public ReadOnly Property ScontoImposto() As Integer
                Get
                    If prezzoAnagrafica <> 0 Then
                        Return 100 - ((prezzo / prezzoAnagrafica) * 100)
                    End If
                    Return 0
                End Get
            End Property

            Public Property magPerc() As Decimal
                Get
                    Return _magPerc
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _magPerc
                    End If
                    _magPerc = value
                End Set
            End Property

            Public Property magVal() As Decimal
                Get
                    Return _magVal
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _magVal
                    End If
                    _magVal = value
                End Set
            End Property

            Public Property przOrig() As Decimal
                Get
                    Return _przOrig
                End Get
                Set(ByVal value As Decimal)
                    If Not _modificato Then
                        _modificato = value <> _przOrig
                    End If
                    _przOrig = value
                End Set
            End Property

            ''' <summary>
            ''' Blank row: every field keeps its declared default, and nuovo stays False until it is
            ''' set.
            ''' </summary>
            Public Sub New()
            End Sub

            ''' <summary>
            ''' Used by this class's queries to build a row from a detail record joined with its
            ''' article. Fields are assigned directly instead of through the setters, so a freshly
            ''' built row starts with modificato False.
            ''' </summary>
            Public Sub New(ByVal codiceListino As Long,
                           ByVal idArticolo As String,
                           ByVal codiceArticolo As String,
                           ByVal prezzoAnagrafica As Decimal,
                           ByVal prezzo As Decimal,
                           ByVal sconto As Decimal,
                           ByVal deduzione As Decimal,
                           ByVal daQta As Decimal,
                           ByVal aQta As Decimal,
                           ByVal IDLISD As Long,
                           ByVal IDLIST As Long,
                           ByVal descrizioneArticolo As String,
                           ByVal statoArticolo As String,
                           ByVal tagliaArticolo As String,
                           ByVal coloreArticolo As String,
                           ByVal annoArticolo As String,
                           ByVal stagioneArticolo As String,
                           ByVal continuativoArticolo As String,
                           ByVal marchioArticolo As String,
                           ByVal fasciaArticolo As String,
                           ByVal repartoArticolo As String,
                           ByVal gruppoArticolo As String,
                           ByVal famigliaArticolo As String,
                           ByVal produttore As String,
                           ByVal UM As String,
                           ByVal PXC As Long,
                           ByVal qtaMinVend As Decimal,
                           ByVal note As String,
                           ByVal magPerc As Decimal,
                           ByVal magVal As Decimal,
                           ByVal przOrig As Decimal)
                Try
                    _IDLISD = IDLISD
                    _IDLIST = IDLIST
                    _idArticolo = idArticolo
                    _codiceArticolo = codiceArticolo
                    _descrizioneArticolo = descrizioneArticolo
                    _statoArticolo = statoArticolo
                    _tagliaArticolo = tagliaArticolo
                    _coloreArticolo = coloreArticolo
                    _annoArticolo = annoArticolo
                    _stagioneArticolo = stagioneArticolo
                    ' Continuativo is normalised: trimmed and upper-cased, with Nothing becoming
                    ' an empty string, so " s " is stored as "S".
                    _continuativoArticolo = If(continuativoArticolo Is Nothing, String.Empty, continuativoArticolo.Trim.ToUpper())
                    _marchioArticolo = marchioArticolo
                    _fasciaArticolo = fasciaArticolo
                    _repartoArticolo = repartoArticolo
                    _produttoreArticolo = produttore
                    _gruppoArticolo = gruppoArticolo
                    _famigliaArticolo = famigliaArticolo
                    _umArticolo = UM
                    _pxcArticolo = PXC
                    _qtaMinVend = qtaMinVend
                    _prezzo = prezzo
                    _prezzoAnagrafica = prezzoAnagrafica
                    _sconto = sconto
                    _deduzione = deduzione
                    _daQta = daQta
                    _aQta = aQta
                    _note = note
                    _magPerc = magPerc
                    _magVal = magVal
                    _przOrig = przOrig
                    ' A key of 0 marks the row as new, which is the case for every row built by
                    ' duplica.
                    _nuovo = (IDLISD = 0)
                Catch ex As Exception
                End Try
            End Sub

            ''' <summary>
            ''' Builds a row from price data only: article attributes, note and the mag and przOrig
            ''' values are cleared, PXC is 1 and qtaMinVend is 0. nuovo again follows IDLISD = 0.
            ''' </summary>
            Public Sub New(ByVal codiceListino As Long, _
                           ByVal idArticolo As String, _
                           ByVal codiceArticolo As String, _
                           ByVal prezzoAnagrafica As Decimal, _
                           ByVal prezzo As Decimal, _
                           ByVal sconto As Decimal, _
                           ByVal deduzione As Decimal, _
                           ByVal daQta As Decimal, _
                           ByVal aQta As Decimal, _
                           ByVal IDLISD As Long, _
                           ByVal IDLIST As Long)
                Try
                    _IDLISD = IDLISD
                    _IDLIST = IDLIST
                    _idArticolo = idArticolo
                    _codiceArticolo = codiceArticolo
                    _descrizioneArticolo = Nothing
                    _statoArticolo = Nothing
                    _tagliaArticolo = Nothing
                    _coloreArticolo = Nothing
                    _annoArticolo = Nothing
                    _stagioneArticolo = Nothing
                    _continuativoArticolo = Nothing
                    _marchioArticolo = Nothing
                    _fasciaArticolo = Nothing
                    _repartoArticolo = Nothing
                    _produttoreArticolo = Nothing
                    _gruppoArticolo = Nothing
                    _famigliaArticolo = Nothing
                    _umArticolo = Nothing
                    _pxcArticolo = 1
                    _qtaMinVend = Nothing
                    _prezzo = prezzo
                    _prezzoAnagrafica = prezzoAnagrafica
                    _sconto = sconto
                    _deduzione = deduzione
                    _daQta = daQta
                    _aQta = aQta
                    _note = Nothing
                    _magPerc = Nothing
                    _magVal = Nothing
                    _przOrig = Nothing
                    _nuovo = (IDLISD = 0)
                Catch ex As Exception
                End Try
            End Sub

        End Class

        ''' <summary>
        ''' Created once in the constructor and shared by every method, so the header entity that
        ''' salva returns stays attached to this context.
        ''' </summary>
        Protected ctx As ctxListiniDataContext

        ''' <summary>
        ''' Saves a header and its rows in up to three SubmitChanges rounds: the header first, then
        ''' inserts and updates, then deletes. It returns the header entity, or Nothing if any step
        ''' throws; rounds submitted before the failure remain stored. Both lists must be non-null
        ''' because their Count is read unconditionally, and a null list ends in Nothing after the
        ''' header has been submitted.
        ''' </summary>
        Public Function salva(ByVal righeModificate As List(Of rigaListino), _
                              ByVal righeCancellate As List(Of rigaListino), _
                              ByVal codiceListino As Long, _
                              ByVal nome As String, ByVal DaData As Date, ByVal AData As Date, _
                              ByVal note As String, ByVal idNegozio As String) As ctxLST_ListinoT
            Try
                Dim RET As ctxLST_ListinoT
                Dim flMod As Boolean
                Dim lstTesta As ctxLST_ListinoT
                lstTesta = Nothing
                ' A code of 0 skips the lookup and always creates a new header; a non-zero code
                ' that is not in the table also ends up as a new header.
                If codiceListino <> 0 Then
                    lstTesta = (From obj As ctxLST_ListinoT In ctx.ctxLST_ListinoT _
                                   Where obj.IDListT = codiceListino _
                                   Select obj).FirstOrDefault
                End If
                If lstTesta Is Nothing Then
                    lstTesta = New ctxLST_ListinoT
                End If
                ' These two lines update the name and note before the branch below, so in the
                ' update branch the repeated checks find no difference and flMod is already True
                ' from here. A Nothing name or note leaves the stored value untouched.
                If nome IsNot Nothing AndAlso lstTesta.Nome <> nome Then lstTesta.Nome = nome : flMod = True
                If note IsNot Nothing AndAlso lstTesta.Note <> note Then lstTesta.Note = note : flMod = True
                ' An IDListT of 0 means the header is not yet in the database. The requested code
                ' is copied into it, so asking for a missing code 7 inserts a header with key 7.
                If lstTesta.IDListT = 0 Then
                    lstTesta.IDListT = codiceListino
                    lstTesta.UserIns = My.User.Name
                    lstTesta.DataIns = Now
                    lstTesta.IDNegozio = idNegozio
                    lstTesta.DaData = DaData
                    lstTesta.AData = AData
                    If nome IsNot Nothing Then lstTesta.Nome = nome
                    If note IsNot Nothing Then lstTesta.Note = note
                    ctx.ctxLST_ListinoT.InsertOnSubmit(lstTesta)
                Else
                    If nome IsNot Nothing AndAlso lstTesta.Nome <> nome Then
                        lstTesta.Nome = nome
                        flMod = True
                    End If
                    ' Unlike the name and note, IDNegozio is overwritten even when the argument is
                    ' Nothing.
                    If lstTesta.IDNegozio <> idNegozio Then
                        lstTesta.IDNegozio = idNegozio
                        flMod = True
                    End If
                    If note IsNot Nothing AndAlso lstTesta.Note <> note Then
                        lstTesta.Note = note
                        flMod = True
                    End If
                    If flMod Then
                        lstTesta.UserMod = My.User.Name
                        lstTesta.DataMod = Now
                    End If
                End If
                ' The header is stored here whether or not any row follows.
                ctx.SubmitChanges()
                If righeModificate.Count > 0 Then
                    Dim lstD As ctxLST_ListinoD
                    Dim idLISD As Long
                    Dim righeInserite As New List(Of KeyValuePair(Of rigaListino, ctxLST_ListinoD))
                    For Each rigaLst As rigaListino In righeModificate
                        idLISD = rigaLst.IDLISD
                        ' Long Nothing is 0, so rows that were never saved take the insert path.
                        If idLISD = Nothing Then
                            lstD = New ctxLST_ListinoD
                            ' Linking through the association rather than by key lets the row
                            ' reference a header inserted during this same call.
                            lstD.ctxLST_ListinoT = lstTesta
                            lstD.IDArticolo = rigaLst.idArticolo
                            lstD.DaQta = rigaLst.daQta
                            lstD.AQta = rigaLst.aQta
                            lstD.Prezzo = rigaLst.prezzo
                            lstD.Sconto = rigaLst.sconto
                            lstD.Deduzione = rigaLst.deduzione
                            lstD.Note = rigaLst.note
                            lstD.UserIns = My.User.Name
                            lstD.DataIns = Now
                            lstD.MagPerc = rigaLst.magPerc
                            lstD.MagVal = rigaLst.magVal
                            lstD.PrzOrig = rigaLst.przOrig
                            ctx.ctxLST_ListinoD.InsertOnSubmit(lstD)
                            ' Pairs are kept so the keys filled in by the next SubmitChanges can
                            ' be copied back to the caller's rows.
                            righeInserite.Add(New KeyValuePair(Of rigaListino, ctxLST_ListinoD)(rigaLst, lstD))
                            lstD = Nothing
                            rigaLst.nuovo = False
                        Else
                            lstD = (From obj As ctxLST_ListinoD In ctx.ctxLST_ListinoD _
                                       Where obj.IDListD = idLISD _
                                       Select obj).FirstOrDefault
                            ' A key that no longer exists in the table is skipped without error,
                            ' and the row's modificato flag is still cleared below.
                            If lstD IsNot Nothing Then
                                lstD.DaQta = rigaLst.daQta
                                lstD.AQta = rigaLst.aQta
                                lstD.Prezzo = rigaLst.prezzo
                                lstD.Sconto = rigaLst.sconto
                                lstD.Deduzione = rigaLst.deduzione
                                lstD.Note = rigaLst.note
                                lstD.MagPerc = rigaLst.magPerc
                                lstD.MagVal = rigaLst.magVal
                                lstD.PrzOrig = rigaLst.przOrig
                                lstD.UserMod = My.User.Name
                                lstD.DataMod = Now
                            End If
                            rigaLst.modificato = False
                        End If
                    Next
                    ctx.SubmitChanges()
                    ' After the submit each inserted entity carries its stored key, which becomes
                    ' the caller row's IDLISD, so a second salva with the same rows updates them
                    ' instead of inserting them again.
                    For Each ins As KeyValuePair(Of rigaListino, ctxLST_ListinoD) In righeInserite
                        ins.Key.IDLISD = ins.Value.IDListD
                    Next
                End If
                ' Deletions run after inserts and updates, in their own submit, so a row that
                ' appears in both lists is updated first and then removed.
                If righeCancellate.Count > 0 Then
                    Dim lstD As ctxLST_ListinoD
                    Dim idLISD As Long
                    For Each rigaLst As rigaListino In righeCancellate
                        idLISD = rigaLst.IDLISD
                        ' Rows without a stored key have nothing to delete and are skipped, as are
                        ' keys that are not found.
                        If idLISD > 0 Then
                            lstD = (From obj As ctxLST_ListinoD In ctx.ctxLST_ListinoD _
                                       Where obj.IDListD = idLISD _
                                       Select obj).FirstOrDefault
                            If lstD IsNot Nothing Then
                                ctx.ctxLST_ListinoD.DeleteOnSubmit(lstD)
                            End If
                        End If
                    Next
                    ctx.SubmitChanges()
                End If
                RET = lstTesta
                Return RET
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Builds an unsaved header in memory only, with an empty row list; nothing reaches the
        ''' database until it is passed to salva.
        ''' </summary>
        Public Function nuovo(ByVal codice As Long, _
                              ByVal InizioValidita As Date, ByVal FineValidita As Date, _
                              ByVal descrizione As String, ByVal IDNegozio As String, ByVal note As String) As ListinoArticoloManager.listino

            Dim RET As listino

            RET = New listino(codice, descrizione, InizioValidita, FineValidita, IDNegozio, New List(Of rigaListino))

            Return RET
        End Function

        ''' <summary>
        ''' Copies the rows of list listinoOrigine into an in-memory listino keyed listino, applying
        ''' the override arguments, where an override of 0 keeps the source value. Nothing is
        ''' written until the result is passed to salva. Returns Nothing when the source header does
        ''' not exist.
        ''' </summary>
        Public Function duplica(ByVal listinoOrigine As Long, ByVal listino As Long, _
                                ByVal InizioValiditaOrigine As Date, ByVal FineValiditaOrigine As Date, _
                                ByVal InizioValidita As Date, ByVal FineValidita As Date, _
                                ByVal prezzo As Decimal, ByVal maggiorazionePrezzo As Decimal, _
                                ByVal sconto As Decimal, ByVal aDeduzione As Decimal, _
                                Optional ByVal daQta As Decimal = 0, Optional ByVal aQta As Decimal = 0, _
                                Optional ByVal qtaOmaggio As Decimal = 0, _
                                Optional ByRef descrizione As String = "", Optional ByRef valuta As String = "EUR", _
                                Optional ByRef decimali As Integer = 2, Optional ByRef note As String = "") As ListinoArticoloManager.listino

            Dim ListinoTesta = (From obj As ctxLST_ListinoT In ctx.ctxLST_ListinoT _
                                                    Where obj.IDListT = listinoOrigine _
                                                    Select obj).FirstOrDefault

            If ListinoTesta IsNot Nothing Then
                ' Rows are selected through the header association. The inner join below drops any
                ' row whose article is missing from ctxLST_Articolo.
                Dim Righe As IQueryable(Of ctxLST_ListinoD) = (From list As ctxLST_ListinoD In ctx.ctxLST_ListinoD _
                                                                      Where list.ctxLST_ListinoT.IDListT = listinoOrigine _
                                                                      Select list)
                ' A non-zero prezzo replaces every price; otherwise the source price is raised by
                ' maggiorazionePrezzo percent, so 50 with 10 gives 50 * 1.10 = 55. sconto,
                ' aDeduzione, daQta and aQta follow the same rule that zero keeps the source
                ' value. IDLISD is 0, so every copied row is new, and IDLIST stays the source
                ' header's key only when copying onto the same code.
                Dim righeVenditeJoint As List(Of rigaListino) = (From lstD As ctxLST_ListinoD In Righe _
                                                                    Join art As ctxLST_Articolo In ctx.ctxLST_Articolo _
                                                                          On lstD.IDArticolo Equals art.IDArticolo _
                                                                    Select New rigaListino(codiceListino:=listino, _
                                                                    idArticolo:=art.IDArticolo, _
                                                                    codiceArticolo:=art.Articolo, _
                                                                    prezzoAnagrafica:=art.Prezzo, _
                                                                    prezzo:=If(prezzo = 0, lstD.Prezzo * (1 + maggiorazionePrezzo / 100), prezzo), _
                                                                    sconto:=If(sconto = 0, lstD.Sconto.Value, sconto), _
                                                                    deduzione:=If(aDeduzione = 0, lstD.Deduzione.Value, aDeduzione), _
                                                                    daQta:=If(daQta = 0, lstD.DaQta.Value, daQta), _
                                                                    aQta:=If(aQta = 0, lstD.AQta.Value, aQta), _
                                                                    IDLISD:=Nothing, _
                                                                    IDLIST:=(If(listino = listinoOrigine, ListinoTesta.IDListT, 0)), _
                                                                    descrizioneArticolo:=art.Descrizione, _
                                                                    statoArticolo:=art.Stato, _
                                                                    tagliaArticolo:=art.Taglia, _
                                                                    coloreArticolo:=art.Colore, _
                                                                    annoArticolo:=art.Anno, _
                                                                    stagioneArticolo:=art.Stagione, _
                                                                    continuativoArticolo:=art.Continuativo, _
                                                                    marchioArticolo:=art.Marchio, _
                                                                    fasciaArticolo:=art.Fascia, _
                                                                    repartoArticolo:=art.Reparto, _
                                                                    gruppoArticolo:=art.Gruppo, _
                                                                    famigliaArticolo:=art.Famiglia, _
                                                                    produttore:=art.Fornitore, _
                                                                    UM:="PZ", _
                                                                    PXC:=1, _
                                                                    qtaMinVend:=0, _
                                                                    note:=lstD.Note, _
                                                                    magPerc:=lstD.MagPerc.Value, _
                                                                    magVal:=lstD.MagVal.Value, _
                                                                    przOrig:=lstD.PrzOrig.Value)).ToList

                ' The copy keeps the source name only when the codes match and otherwise takes
                ' descrizione. Validity dates and IDNegozio come from the source header, and an
                ' empty date column gives the default Date value.
                Return New listino(listino, nome:=If(listino = listinoOrigine, ListinoTesta.Nome, descrizione), _
                                   DaData:=ListinoTesta.DaData.GetValueOrDefault, AData:=ListinoTesta.AData.GetValueOrDefault, IDNegozio:=ListinoTesta.IDNegozio, _
                                   righe:=righeVenditeJoint)
            End If

            Return Nothing

        End Function


        ''' <summary>
        ''' Deletes a list and all its rows in one SubmitChanges and returns "OK" or the exception
        ''' message. A code with no header and no rows still returns "OK", because both deletions
        ''' are simply empty.
        ''' </summary>
        Public Function cancella(ByVal codiceListino As Long) As String
            Try
                ' Detail rows are queued before the header they reference; both go in the single
                ' submit below.
                ctx.ctxLST_ListinoD.DeleteAllOnSubmit((From obj As ctxLST_ListinoD In ctx.ctxLST_ListinoD _
                                                          Where obj.ctxLST_ListinoT.IDListT = codiceListino _
                                                          Select obj))
                ctx.ctxLST_ListinoT.DeleteAllOnSubmit((From obj As ctxLST_ListinoT In ctx.ctxLST_ListinoT _
                                                          Where obj.IDListT = codiceListino _
                                                          Select obj))
                ctx.SubmitChanges()
                Return "OK"
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>
        ''' Loads a stored list with its rows joined to their articles, keeping only articles whose
        ''' Stato equals the Visibile name, and returns Nothing when the header is absent. Rows
        ''' carry their stored keys, so they come back with nuovo and modificato both False. UM, PXC
        ''' and qtaMinVend are fixed to "PZ", 1 and 0 rather than read from the article.
        ''' </summary>
        Public Function getListino(ByVal codiceListino As Long, _
                                   ByVal DaData As Date, ByVal AData As Date) As ListinoArticoloManager.listino

            Dim ListinoTesta As ctxLST_ListinoT = (From obj As ctxLST_ListinoT In ctx.ctxLST_ListinoT _
                                                       Where obj.IDListT = codiceListino _
                                                       Select obj).FirstOrDefault
            If ListinoTesta IsNot Nothing Then

                Dim righe As IQueryable(Of ctxLST_ListinoD) = (From list As ctxLST_ListinoD In ctx.ctxLST_ListinoD _
                                                                   Where list.ctxLST_ListinoT.IDListT = codiceListino _
                                                                   Select list)
                ' The article table supplies the descriptive fields and the base price; the detail
                ' record supplies price, discounts, band, note and keys.
                Dim righeVenditeJoint As List(Of rigaListino) = (From lstD As ctxLST_ListinoD In righe _
                                                                        Join art As ctxLST_Articolo In ctx.ctxLST_Articolo _
                                                                            On lstD.IDArticolo Equals art.IDArticolo _
                                                                        Where art.Stato = ArticoliManager.Articolo.StatoArticolo.Visibile.ToString _
                                                                        Select New rigaListino(codiceListino:=codiceListino, _
                                                                        idArticolo:=art.IDArticolo, _
                                                                        codiceArticolo:=art.Articolo, _
                                                                        prezzoAnagrafica:=art.Prezzo, _
                                                                        prezzo:=lstD.Prezzo, _
                                                                        sconto:=lstD.Sconto.Value, _
                                                                        deduzione:=lstD.Deduzione.Value, _
                                                                        daQta:=lstD.DaQta.Value, _
                                                                        aQta:=lstD.AQta.Value, _
                                                                        IDLISD:=lstD.IDListD, _
                                                                        IDLIST:=lstD.IDListT.Value, _
                                                                        descrizioneArticolo:=art.Descrizione, _
                                                                        statoArticolo:=art.Stato, _
                                                                        tagliaArticolo:=art.Taglia, _
                                                                        coloreArticolo:=art.Colore, _
                                                                        annoArticolo:=art.Anno, _
                                                                        stagioneArticolo:=art.Stagione, _
                                                                        continuativoArticolo:=art.Continuativo, _
                                                                        marchioArticolo:=art.Marchio, _
                                                                        fasciaArticolo:=art.Fascia, _
                                                                        repartoArticolo:=art.Reparto, _
                                                                        gruppoArticolo:=art.Gruppo, _
                                                                        famigliaArticolo:=art.Famiglia, _
                                                                        produttore:=art.Fornitore, _
                                                                        UM:="PZ", _
                                                                        PXC:=1, _
                                                                        qtaMinVend:=0, _
                                                                        note:=lstD.Note, _
                                                                        magPerc:=lstD.MagPerc.Value, _
                                                                        magVal:=lstD.MagVal.Value, _
                                                                        przOrig:=lstD.PrzOrig.Value)).ToList
                ' Sorting runs in memory after ToList. Rows for the same article code, colour and
                ' size are ordered by their quantity band, so bands 1–9 and 10–49 appear in that
                ' order.
                Dim righeOrdinate = (From rigaLst As rigaListino In righeVenditeJoint _
                              Order By rigaLst.codiceArticolo, rigaLst.coloreArticolo, rigaLst.tagliaArticolo, rigaLst.daQta, rigaLst.aQta _
                              Select rigaLst).ToList
                Return New listino(ListinoTesta.IDListT, _
                                   nome:=ListinoTesta.Nome, _
                                   DaData:=ListinoTesta.DaData.GetValueOrDefault, AData:=ListinoTesta.AData.GetValueOrDefault, _
                                   IDNegozio:=ListinoTesta.IDNegozio, _
                                   righe:=righeOrdinate)
            End If

            Return Nothing

        End Function

        ''' <summary>
        ''' Each manager gets its own data context, so separate instances do not share tracked
        ''' entities.
        ''' </summary>
        Public Sub New()
            ctx = New ctxListiniDataContext
        End Sub

        ''' <summary>
        ''' Returns the net unit price of an article for a quantity. Without a list (IDListino null
        ''' or not positive), the article's own price is returned and the ByRef outputs are
        ''' untouched. Otherwise the matching row's price and discount are written to prezzo and
        ''' sconto1, and the result applies sconto1 and then sconto2 as successive percentages,
        ''' rounded to decimali places with halves away from zero. A missing article, no matching
        ''' row or any exception gives 0.
        ''' </summary>
        Public Function getPrezzo(ByVal IDListino As Nullable(Of Integer), ByVal articolo As ArticoliManager.Articolo, ByVal data As Date, _
                                  Optional ByVal quantita As Double = 1, Optional ByRef valuta As String = "", _
                                  Optional ByVal decimali As Integer = 0, Optional ByRef prezzo As Decimal = 0, _
                                  Optional ByRef sconto1 As Double = 0, Optional ByRef sconto2 As Double = 0, _
                                  Optional ByRef omaggi As Double = 0, Optional ByVal note As String = Nothing) As Decimal
            Try
                If articolo Is Nothing Then Return 0
                If Not IDListino.HasValue OrElse IDListino.Value <= 0 Then
                    Return articolo.Prezzo
                End If
                ' A row matches when the quantity lies within its band; when bands overlap, the
                ' band with the highest start wins, then the one ending lowest. With bands
                ' 1–999999 and 10–49, quantity 12 picks 10–49 and quantity 5 picks 1–999999. The
                ' Stato test uses the article passed in, so a non-visible article matches nothing.
                Dim lstD As ctxLST_ListinoD = (From lst In ctx.ctxLST_ListinoD
                                              Where lst.ctxLST_ListinoT.IDListT = CType(IDListino, Long?) _
                                                    AndAlso lst.IDArticolo = articolo.IdArticolo _
                                                    AndAlso articolo.Stato = ArticoliManager.Articolo.StatoArticolo.Visibile _
                                                    AndAlso lst.DaQta <= quantita _
                                                    AndAlso lst.AQta >= quantita _
                                              Order By lst.DaQta Descending, lst.AQta
                                              Select lst).FirstOrDefault
                If lstD IsNot Nothing Then
                    prezzo = lstD.Prezzo
                    sconto1 = Convert.ToDouble(lstD.Sconto.Value)
                    note = lstD.Note
                    ' With prezzo 100, sconto1 10, sconto2 5 and decimali 2, the result is 100 *
                    ' 90 / 100 * 95 / 100 = 85.50. Since decimali defaults to 0, the same call
                    ' without it returns 86.
                    Return Math.Round(CDec(prezzo * (100 - sconto1) / 100 * (100 - sconto2) / 100), decimali, MidpointRounding.AwayFromZero)
                End If
                Return 0
            Catch ex As Exception
                Return 0
            End Try


        End Function

        ''' <summary>
        ''' Uses the same band selection as getPrezzo but returns the whole row joined with its
        ''' article. It returns Nothing when there is no list, no article, no match or an exception.
        ''' Here visibility is checked on the stored article's Stato rather than on the object
        ''' passed in.
        ''' </summary>
        Public Function getRigaListino(ByVal IDListino As Nullable(Of Integer), ByVal articolo As ArticoliManager.Articolo, ByVal data As Date, _
                                       Optional ByVal quantita As Double = 1) As rigaListino
            Try
                If articolo Is Nothing Then Return Nothing
                If Not IDListino.HasValue OrElse IDListino.Value <= 0 Then
                    Return Nothing
                End If
                ' Stato is compared with the enum member's name as text, matching how the article
                ' table stores it.
                Dim riga As rigaListino = (From lstD As ctxLST_ListinoD In ctx.ctxLST_ListinoD _
                                           Join art As ctxLST_Articolo In ctx.ctxLST_Articolo _
                                             On lstD.IDArticolo Equals art.IDArticolo _
                                           Where art.Stato = ArticoliManager.Articolo.StatoArticolo.Visibile.ToString _
                                                    AndAlso lstD.ctxLST_ListinoT.IDListT = CType(IDListino, Long?) _
                                                    AndAlso lstD.IDArticolo = articolo.IdArticolo _
                                                    AndAlso lstD.DaQta <= quantita _
                                                    AndAlso lstD.AQta >= quantita _
                                           Order By lstD.DaQta Descending, lstD.AQta _
                                           Select New rigaListino(codiceListino:=lstD.ctxLST_ListinoT.IDListT, _
                                                      idArticolo:=art.IDArticolo, _
                                                      codiceArticolo:=art.Articolo, _
                                                      prezzoAnagrafica:=art.Prezzo, _
                                                      prezzo:=lstD.Prezzo, _
                                                      sconto:=lstD.Sconto.Value, _
                                                      deduzione:=lstD.Deduzione.Value, _
                                                      daQta:=lstD.DaQta.Value, _
                                                      aQta:=lstD.AQta.Value, _
                                                      IDLISD:=lstD.IDListD, _
                                                      IDLIST:=lstD.IDListT.Value, _
                                                      descrizioneArticolo:=art.Descrizione, _
                                                      statoArticolo:=art.Stato, _
                                                      tagliaArticolo:=art.Taglia, _
                                                      coloreArticolo:=art.Colore, _
                                                      annoArticolo:=art.Anno, _
                                                      stagioneArticolo:=art.Stagione, _
                                                      continuativoArticolo:=art.Continuativo, _
                                                      marchioArticolo:=art.Marchio, _
                                                      fasciaArticolo:=art.Fascia, _
                                                      repartoArticolo:=art.Reparto, _
                                                      gruppoArticolo:=art.Gruppo, _
                                                      famigliaArticolo:=art.Famiglia, _
                                                      produttore:=art.Fornitore, _
                                                      UM:="PZ", _
                                                      PXC:=1, _
                                                      qtaMinVend:=0, _
                                                      note:=lstD.Note, _
                                                      magPerc:=lstD.MagPerc.Value, _
                                                      magVal:=lstD.MagVal.Value, _
                                                      przOrig:=lstD.PrzOrig.Value)) _
                                            .FirstOrDefault
                If riga Is Nothing Then Return Nothing
                Return riga
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Public Function getStatoRigaListino(ByVal rl As rigaListino) As Stato_ListinoArticolo

        End Function
    End Class

End Namespace
