' Collects the sale receipt that a return refers to (receipt number, closure number, receipt date
' and fiscal register serial) and checks the returned amount against the stored receipt rows
' before the dialog closes with OK. Text typed in the receipt box goes through ValutaCHSC. It
' splits a prefixed barcode or a "closure-receipt" pair into the two numbers and, while the date
' is empty, looks the date up with getDataDaScCh. On OK, ConfermaDati sets the store and register
' from the serial, the fields are validated, and ControllaImporto compares the line amount with
' the database, possibly setting a replacement amount. The caller reads the outcome through the
' read-only properties after the dialog closes.
Imports System.Data.Common
Imports System.Data.OleDb
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Public Class dlgDatiScontrinoReso
    Private mData As Date
    Private mNegozio As String
    Private mArticolo As ArticoliManager.Articolo
    Private mCodiceArticolo, mTagliaArticolo, mColoreArticolo, mIDArticolo As String
    ''' <summary>
    ''' After init these hold -1, meaning not yet entered; ValutaCHSC can also leave 0 when the text
    ''' fails to parse.
    ''' </summary>
    Private mCassa, mScontrino, mChiusura As Integer
    ''' <summary>
    ''' Store and register passed to the constructor, kept so ConfermaDati can restore them when the
    ''' serial is the configured one.
    ''' </summary>
    Private mNegozioLocale As String
    Private mCassaLocale As Integer
    Private mMatricolaRT As String
    ''' <summary>
    ''' Stays 0 unless the user accepts the stored amount in ControllaImporto; the caller reads it
    ''' through nuovoImportoReso.
    ''' </summary>
    Private mNuovoImportoReso As Decimal
    ''' <summary>
    ''' Signed return line amount, compared after sign inversion, so -19.90 matches a stored 19.90.
    ''' </summary>
    Private mImportoRiga As Decimal
    Private mAnnulla As Boolean
    ''' <summary>
    ''' Parses the boxes once more, then decides whose receipt this is. A serial that differs from
    ''' the configured one clears the store (idNegozio becomes Nothing) and the register
    ''' (numeroCassa reads 0), which makes ControllaImporto skip its check. The configured serial
    ''' restores the local store and register.
    ''' </summary>
    Private Sub ConfermaDati()

        ' Must run first so mScontrino and mChiusura reflect the current text before btnOK_Click
        ' tests them.
        ValutaCHSC()

        If edMatricolaRT.Text <> CFGManager.CassaMatricolaFiscale Then
            mMatricolaRT = edMatricolaRT.Text
            mNegozio = Nothing
            mCassa = Nothing
        Else
            mMatricolaRT = edMatricolaRT.Text
            mNegozio = mNegozioLocale
            mCassa = mCassaLocale
        End If


    End Sub


    ''' <summary>
    ''' Turns the text of edNSCF and edChiusura into mScontrino and mChiusura and rewrites both
    ''' boxes with the plain numbers. A repeated call from Leave, Tab or OK then parses the same
    ''' values again.
    ''' </summary>
    Private Sub ValutaCHSC()

        Dim WChiusuraScontrino As Integer = -1
        Dim WNumeroScontrino As Integer = -1
        Dim dtaScontrino As Date?

        ' The barcode path runs when barcodes are enabled and the text starts with the prefix,
        ' ignoring case, or when no prefix is configured; Math.Min keeps Substring inside shorter
        ' text.
        If CFGManager.UsaBarcodeScontrino And (edNSCF.Text.Substring(0, Math.Min(edNSCF.Text.Length, Len(CFGManager.PrefissoBarcodeScontrino.ToUpper))).ToUpper = CFGManager.PrefissoBarcodeScontrino.ToUpper Or CFGManager.PrefissoBarcodeScontrino = "") Then 'Ci mette tutto
            Dim tmpBcScontrino As String = edNSCF.Text
            Try
                Dim tmpBCDaAnalizzare As String

                If CFGManager.PrefissoBarcodeScontrino = "" Then tmpBCDaAnalizzare = tmpBcScontrino Else tmpBCDaAnalizzare = tmpBcScontrino.Substring(Len(CFGManager.PrefissoBarcodeScontrino))

                ' After the prefix come four digits of closure, then four of receipt: with prefix
                ' SC, SC00120045 gives closure 12 and receipt 45. Shorter text leaves both at -1.
                If tmpBCDaAnalizzare.Length >= 8 Then
                    If Int32.TryParse(tmpBCDaAnalizzare.Substring(0, 4), WChiusuraScontrino) And Int32.TryParse(tmpBCDaAnalizzare.Substring(4, 4), WNumeroScontrino) Then
                        ' Filters on idNegozio, which still holds the value set by the constructor
                        ' or by the last ConfermaDati.
                        dtaScontrino = getDataDaScCh(WNumeroScontrino, WChiusuraScontrino)
                        edNSCF.Text = WNumeroScontrino.ToString
                        edChiusura.Text = WChiusuraScontrino.ToString
                        If dtaScontrino.HasValue Then
                            ccData.Value = dtaScontrino.Value : ccData.IsNullDate = False
                            btnOK.Focus()
                        End If
                    Else
                        WChiusuraScontrino = -1
                        WNumeroScontrino = -1
                    End If
                Else
                    WChiusuraScontrino = -1
                    WNumeroScontrino = -1
                End If

            Catch ex As Exception
                ' A failure in the barcode path is only logged; the dash and plain parses below
                ' still run.
                MyLog.SystemWarnig("dlgDatiScontrinoReso", "Attenzione! Il Barcode " & tmpBcScontrino & " non è riconosciuto come barcode Scontrino", ex)
            End Try

        End If


        ' In the split form, everything before the last dash is the closure and everything after
        ' it is the receipt, so 12-45 gives closure 12 and receipt 45. Integer.TryParse writes 0
        ' on failure, so an empty or non-numeric box yields 0 here.
        If edNSCF.Text.Contains("-") Then
            Integer.TryParse(edNSCF.Text.Substring(0, edNSCF.Text.LastIndexOf("-")), WChiusuraScontrino)
            Integer.TryParse(edNSCF.Text.Substring(edNSCF.Text.LastIndexOf("-") + 1), WNumeroScontrino)
            edNSCF.Text = WNumeroScontrino.ToString
            edChiusura.Text = WChiusuraScontrino.ToString
        Else
            Integer.TryParse(edNSCF.Text, WNumeroScontrino)
        End If
        ' The same split is accepted in the closure box, so the pair may be entered in either
        ' field.
        If edChiusura.Text.Contains("-") Then
            Integer.TryParse(edChiusura.Text.Substring(0, edChiusura.Text.LastIndexOf("-")), WChiusuraScontrino)
            Integer.TryParse(edChiusura.Text.Substring(edChiusura.Text.LastIndexOf("-") + 1), WNumeroScontrino)
            edNSCF.Text = WNumeroScontrino.ToString
            edChiusura.Text = WChiusuraScontrino.ToString
        Else
            Integer.TryParse(edChiusura.Text, WChiusuraScontrino)
        End If

        
        ' A value of -1 keeps the previous number in the box, or empties it. Any other value,
        ' including 0, becomes the stored number and is checked later by btnOK_Click.
        If WNumeroScontrino = -1 Then
            If mScontrino > 0 Then
                edNSCF.Text = mScontrino.ToString
            Else
                edNSCF.Text = ""
            End If
        Else
            mScontrino = WNumeroScontrino
        End If
        If WChiusuraScontrino = -1 Then
            If mChiusura > 0 Then
                edChiusura.Text = mChiusura.ToString
            Else
                edChiusura.Text = "" 'forza la conferma del valore e l'ingresso della data
            End If
        Else
            mChiusura = WChiusuraScontrino
        End If


        
        'cerco lo scontrino
        If ccData.IsNullDate And WNumeroScontrino > -1 And WChiusuraScontrino > -1 Then 'NON è un barcode valido
            dtaScontrino = getDataDaScCh(WNumeroScontrino, WChiusuraScontrino)
            If dtaScontrino.HasValue Then
                edNSCF.Text = WNumeroScontrino.ToString
                edChiusura.Text = WChiusuraScontrino.ToString
                ccData.Value = dtaScontrino.Value : ccData.IsNullDate = False
                btnOK.Focus()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Nothing after ConfermaDati sees a foreign serial; getDataDaScCh and ControllaImporto both
    ''' filter on it.
    ''' </summary>
    Public ReadOnly Property idNegozio() As String
        Get
            Return mNegozio
        End Get
    End Property
    Public ReadOnly Property IDArticolo() As String
        Get
            Return mIDArticolo
        End Get
    End Property
    Public ReadOnly Property numeroCassa() As Integer
        Get
            Return mCassa
        End Get
    End Property
    Public ReadOnly Property numeroChiusuraScontrino() As Integer
        Get
            Return mChiusura
        End Get
    End Property


    Public ReadOnly Property numeroScontrino() As Integer

        Get
            Return mScontrino
        End Get
    End Property

    Public ReadOnly Property matricolaRT() As String

        Get
            Return mMatricolaRT
        End Get
    End Property
    ''' <summary>
    ''' Reads the date control directly, not mData.
    ''' </summary>
    Public ReadOnly Property dataScontrino() As Date
        Get
            Return ccData.Value
        End Get

    End Property

    Public ReadOnly Property nuovoImportoReso() As Decimal
        Get
            Return mNuovoImportoReso
        End Get

    End Property
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each failed check shows a message, focuses the field concerned and leaves the dialog open.
    ''' Only a passing ControllaImporto closes it with OK.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim tmpSplitScontrino() As String = edNSCF.Text.Split("-"c)
        ConfermaDati()
        ' -1 is the unset value from init; 0 comes from a failed parse in ValutaCHSC.
        If mScontrino = -1 Then
            frmMsgBox.MostraMessaggio("Inserici il n. dello scontrino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edNSCF.Focus() : edNSCF.SelectAll()
            Exit Sub
        End If
        If mScontrino = 0 Then
            frmMsgBox.MostraMessaggio("Inserici un corretto n. dello scontrino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edNSCF.Focus() : edNSCF.SelectAll()
            Exit Sub
        End If
        If mChiusura = -1 Then
            frmMsgBox.MostraMessaggio("Inserici il n. della chiusura.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edChiusura.Focus() : edChiusura.SelectAll()
            Exit Sub
        End If
        If mChiusura = 0 Then
            frmMsgBox.MostraMessaggio("Inserici un corretto n. della chiusura.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edChiusura.Focus() : edChiusura.SelectAll()
            Exit Sub
        End If
        If ccData.IsNullDate Then
            frmMsgBox.MostraMessaggio("Inserisci la data dello scontrino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            ccData.Focus()
            Exit Sub
        End If
        Dim dataTest As Date = ccData.Value
        ' Subtracting the hour count moves the time back within its day, so 15:40 becomes 00:40 of
        ' the same date. A date of today still passes, and only later dates are refused.
        If Not ccData.IsNullDate AndAlso dataTest.AddHours(-1 * ccData.Value.Hour) > Date.Now Then
            frmMsgBox.MostraMessaggio("Inserisci una corretta data dello scontrino (non futura).", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            ccData.Focus()
            Exit Sub
        End If
        If ControllaImporto() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    'Prende la data di uno scontrino dal suo numero e dal suo periodo di chiusura
    Private Function getDataDaScCh(ByVal sc As Integer, ByVal ch As Integer) As Date?
        ' Returns the date of the newest header for this store whose number matches and whose
        ' closure equals ch or appears in the note. The joins count only receipts with detail rows
        ' that have movements. The result is Nothing when no row comes back.
        Dim MioReturn As Date? = Nothing

        Dim mioScontrino As String = "SELECT T.[Data] " &
                                     " FROM [ScontrinoT] as T inner join ScontrinoD as R on T.IDScontrinoTServer=r.IDScontrinoTServer " &
                                     " inner join Movimento as M on R.IDScontrinoTServer = M.CodiceDocumento AND R.IDScontrinoDServer=M.RigaDocumento " &
                                     " Where (T.Note like @Note OR T.Chiusura=@Chiusura)and NumeroScontrinoCassa=@Scontrino AND T.IDNegozio = @IDNegozio" &
                                     " ORDER BY T.Data DESC" 'Ordinati per data

        Dim cmd As DbCommand = MyCastDB.NuovoCommand(mioScontrino)

        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 50))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Chiusura", MyCastDB.tipiDati.Intero, 50))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Scontrino", MyCastDB.tipiDati.Intero, 50))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))

        ' Closure 12 becomes the pattern %12%, so notes containing 112 or 120 also match.
        cmd.Parameters("@Note").Value = "%" & ch.ToString & "%"
        cmd.Parameters("@Chiusura").Value = ch
        cmd.Parameters("@Scontrino").Value = sc
        cmd.Parameters("@IDNegozio").Value = idNegozio

        Using cn As DbConnection = SQLDatabase.getNewOpenConnection
            cmd.Connection = cn
            ' ExecuteScalar takes the first column of the first row, which with the descending
            ' order is the newest date.
            Dim ris As Object = cmd.ExecuteScalar
            If ris Is Nothing Then
                MioReturn = Nothing
            Else
                MioReturn = CDate(ris)
            End If
        End Using

        Return MioReturn
    End Function

    'Controlla se l'importo di reso è coerente con  quantità di reso e con l'importo dello scontrino e dell'articolo
    'Propone la modifica sull'articolo se questo importo sia diverso..
    Private Function ControllaImporto() As Boolean
        ' Returns True to let the dialog close and False to keep it open. Any error is rethrown
        ' wrapped, so btnOK_Click does not reach the OK close.
        Try
            Dim DedTestata As Decimal = 0D

            ' Set by ConfermaDati for a foreign serial; with no local receipt to compare against,
            ' the amount is accepted.
            If idNegozio Is Nothing Then
                MyLog.SystemWarnig("dlgDatiScontrinoReso", "La matricola fiscale non è quella attuale. nessun controllo effettuato", Nothing)
                Return True
            End If

            Dim mioScontrino As String = "SELECT coalesce(T.Deduzione,0) as DedTestata, coalesce(R.Prezzo,0) as Prezzo, coalesce(R.PrezzoAn,0) as PrezzoAn, coalesce(M.prezzo,0) as Importo " &
                                         " FROM [ScontrinoT] as T inner join ScontrinoD as R on T.IDScontrinoTServer=r.IDScontrinoTServer " &
                                         " inner join Movimento as M on R.IDScontrinoTServer = M.CodiceDocumento AND R.IDScontrinoDServer=M.RigaDocumento " &
                                         " Where (T.Note like @Note OR T.Chiusura=@Chiusura) and NumeroScontrinoCassa=@Scontrino and T.[Data]>=@DaData and T.[Data]<=@AData" &
                                         " AND T.IDNegozio = @IDNegozio "
            ' When configured, rows are also restricted to the article of this return line.
            If CFGManager.ControllaPrezzoResoRtConIDArticolo Then
                mioScontrino = mioScontrino & " AND M.IdArticolo=@IDArticolo"
            End If

            Dim cmd As DbCommand = MyCastDB.NuovoCommand(mioScontrino)

            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Chiusura", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Scontrino", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DaData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
            If CFGManager.ControllaPrezzoResoRtConIDArticolo Then
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
            End If

            cmd.Parameters("@Note").Value = "%" & edChiusura.Text & "%"
            ' ValutaCHSC rewrote both boxes as plain numbers before this runs.
            cmd.Parameters("@Chiusura").Value = CInt(edChiusura.Text)
            cmd.Parameters("@Scontrino").Value = CInt(edNSCF.Text)
            ' The two bounds span the whole calendar day of the chosen date, from 00:00:00 to
            ' 23:59:59.
            cmd.Parameters("@DaData").Value = CDate(ccData.Value.ToString("yyyy-MM-dd") & " 00:00:00")
            cmd.Parameters("@AData").Value = CDate(ccData.Value.ToString("yyyy-MM-dd") & " 23:59:59")
            cmd.Parameters("@IDNegozio").Value = idNegozio
            If CFGManager.ControllaPrezzoResoRtConIDArticolo Then
                cmd.Parameters("@IDArticolo").Value = IDArticolo
            End If

            Dim result As Boolean
            Dim ImportiCorrispondenti As Boolean = False
            Dim PrezzoReso1 As Boolean = False
            Dim PrezzoReso2 As Boolean = False
            Dim ImportoStoredInDB As Decimal

            Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = cn
                ImportiCorrispondenti = False
                PrezzoReso1 = False
                result = False

                ' Every row sets result and overwrites DedTestata. A Prezzo match, or else a
                ' PrezzoAn match, flags the row and stores its Importo, so a later matching row
                ' replaces an earlier one. ImportiCorrispondenti is set separately whenever any
                ' row's Importo equals the amount.
                Dim dr As DbDataReader = cmd.ExecuteReader()
                While dr.Read
                    result = True
                    DedTestata = CDec(dr("DedTestata"))
                    If CDec(dr("Prezzo")) = mImportoRiga * -1 Then
                        PrezzoReso1 = True
                        ImportoStoredInDB = CDec(dr("Importo"))
                    ElseIf CDec(dr("PrezzoAn")) = mImportoRiga * -1 Then
                        PrezzoReso2 = True
                        ImportoStoredInDB = CDec(dr("Importo"))
                    End If
                    If CDec(dr("Importo")) = mImportoRiga * -1 Then
                        ImportiCorrispondenti = True
                    End If
                End While
                ' An exact amount on any row accepts silently. A list price match only warns,
                ' since a header deduction spread over the lines can change the amount. Any other
                ' case asks the user.
                If ImportiCorrispondenti Then
                    result = True
                ElseIf PrezzoReso1 Then
                    Dim tmpMsg As String = "ATTENZIONE! Il prezzo risulta compatibile con gli estremi indicati" &
                                           vbCrLf & "Ma l'importo differisce (" & (mImportoRiga * -1).ToString("#0.00") & " / " & ImportoStoredInDB.ToString("#0.00") & ")." &
                                           vbCrLf & "Ciò potrebbe essere dovuto alla ripartizione della deduzione in testata del valore di " & DedTestata.ToString("#0.00") &
                                           vbCrLf & "Controllare gli importi reali dell'articolo prima di procedere."
                    frmMsgBox.MostraMessaggio(tmpMsg, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    result = True
                    MyLog.SystemWarnig("dlgDatiScontrinoReso", tmpMsg, Nothing)
                Else
                    ' If no row matched, ImportoStoredInDB is still 0, so the amount proposed is
                    ' 0.00.
                    Dim tmpMsg As String = "ATTENZIONE! Nessun prezzo risulta compatibile con gli estremi indicati." &
                                           vbCrLf & "" &
                                            CStr(IIf(PrezzoReso2, "Il prezzo indicato differisce dall'importo del documento(" & (mImportoRiga * -1).ToString("#0.00") & " / " & ImportoStoredInDB.ToString("#0.00") & ") ", vbCrLf)) &
                                            CStr(IIf(PrezzoReso2 AndAlso DedTestata > 0, "comprensivo della ripartizione della deduzione in testata di " & DedTestata.ToString("#0.00") & vbCrLf & "", String.Empty)) &
                                           "L'emissione del reso potrebbe generare degli errori! Si vuole correggere l'importo attuale (" & (mImportoRiga * -1).ToString("#0.00") & ") con l'importo emesso (" & ImportoStoredInDB.ToString("#0.00") & ")?"
                    ' Yes replaces the amount with the stored one through mNuovoImportoReso; No
                    ' leads to a second question.
                    result = frmMsgBox.MostraMessaggio(tmpMsg, frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    If result Then
                        result = True
                        MyLog.SystemWarnig("dlgDatiScontrinoReso", tmpMsg & " - CambioImporto", Nothing)
                        mNuovoImportoReso = ImportoStoredInDB
                    Else
                        ' Yes keeps the typed amount and closes; No returns False and the dialog
                        ' stays open.
                        result = frmMsgBox.MostraMessaggio("Si vuole comunque considerare l'importo digitato corretto anche se potrebbe mandare in errore la cassa fiscale?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                        If result Then
                            tmpMsg = tmpMsg & " - Nessun cambio effettuato"
                            MyLog.SystemWarnig("dlgDatiScontrinoReso", tmpMsg, Nothing)
                            result = True
                        Else
                            result = False
                        End If
                    End If
                End If
            End Using
            Return result
        Catch ex As Exception
            Throw New Exception("Errore nel controllo dell'importo di reso", ex)

        End Try

    End Function

    ''' <summary>
    ''' Short form with no prefilled receipt: the numbers stay -1 until typed, no article is loaded
    ''' and btnCerca is not made visible here.
    ''' </summary>
    Public Sub New(ByVal negozio As String, ByVal cassa As Integer, ByVal Importo As Decimal)
        MyBase.New()
        InitializeComponent()
        init(negozio, cassa)
        mImportoRiga = Importo
    End Sub

    ''' <summary>
    ''' Prefilled form. Only positive numbers and dates after MinValue are kept, so 0 or MinValue
    ''' leave a field unset, and an empty serial falls back to the configured one. The article
    ''' loaded from perIDArticolo supplies the code, size, colour and id used by btnCerca and
    ''' ControllaImporto.
    ''' </summary>
    Public Sub New(ByVal negozio As String, ByVal cassa As Integer, ByVal NumeroScontrino As Integer, ByVal NumeroChiusura As Integer, ByVal DtaScontrino As Date, MatricolaRegistratore As String, ByVal Importo As Decimal, ByVal perIDArticolo As String, Optional ByVal tastoAnnulla As Boolean = False)
        MyBase.New()
        InitializeComponent()
        init(negozio, cassa)
        mAnnulla = tastoAnnulla
        If NumeroScontrino > 0 Then mScontrino = NumeroScontrino
        If NumeroChiusura > 0 Then mChiusura = NumeroChiusura
        If DtaScontrino > Date.MinValue Then mData = DtaScontrino
        If String.IsNullOrEmpty(MatricolaRegistratore) Then
            mMatricolaRT = CFGManager.CassaMatricolaFiscale
        Else
            mMatricolaRT = MatricolaRegistratore
        End If
        mImportoRiga = Importo
        mArticolo = New ArticoliManager.Articolo(perIDArticolo)
        If mArticolo IsNot Nothing Then
            mCodiceArticolo = mArticolo.Articolo
            mTagliaArticolo = mArticolo.Taglia
            mColoreArticolo = mArticolo.Colore
            mIDArticolo = mArticolo.IdArticolo
            btnCerca.Visible = True
        Else
            mCodiceArticolo = String.Empty
            mIDArticolo = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Shared by both constructors. The local copies let ConfermaDati restore store and register
    ''' once the serial matches the configured one again.
    ''' </summary>
    Private Sub init(ByVal negozio As String, ByVal cassa As Integer)
        mNuovoImportoReso = Nothing
        mNegozio = negozio
        mCassa = cassa
        mNegozioLocale = negozio
        mCassaLocale = cassa
        mScontrino = -1
        mChiusura = -1
        mMatricolaRT = CFGManager.CassaMatricolaFiscale
    End Sub

    Private Sub dlgDatiScontrinoReso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The keyboard button shows only when a program path is configured.
        cmdTastiera.Visible = Not String.IsNullOrEmpty(CFGManager.ProgrammaTastieraAVideo)
        cmdTastiera.Enabled = cmdTastiera.Visible
        ' The cancel button appears only when requested and a receipt number was passed in.
        cmdAnnulla.Visible = mAnnulla AndAlso numeroScontrino > 0
        cmdAnnulla.Enabled = cmdAnnulla.Visible

        edMatricolaRT.Text = mMatricolaRT

        ' The date is copied into the control only together with a positive receipt number.
        If mScontrino > 0 Then
            edNSCF.Text = mScontrino.ToString
            If mChiusura > 0 Then edChiusura.Text = mChiusura.ToString
            If mData > Date.MinValue Then
                ccData.Value = mData
                ccData.IsNullDate = False
            End If

        End If
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub dlgDatiScontrinoReso_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        edNSCF.Focus()
        edNSCF.SelectAll()
    End Sub

    Private Sub edNSCF_KeyPress(sender As Object, e As KeyPressEventArgs) Handles edNSCF.KeyPress
        ' Lets through digits, characters of the barcode prefix in either case, backspace (8),
        ' code 127 and the dash of the split form; any other key is swallowed.
        If Not (IsNumeric(e.KeyChar) Or CFGManager.PrefissoBarcodeScontrino.ToUpper.Contains(Char.ToUpper(e.KeyChar))) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 127 And e.KeyChar <> "-" Then
            e.Handled = True
        End If

    End Sub
    Private Sub edChiusura_KeyPress(sender As Object, e As KeyPressEventArgs) Handles edChiusura.KeyPress

        ' The closure box takes only digits, backspace and code 127.
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 127 Then
            e.Handled = True
        End If

    End Sub
    Private Sub edNSCF_KeyUp(sender As Object, e As KeyEventArgs) Handles edNSCF.KeyUp
        ' Tab parses and jumps to the date when a closure is known, else to the closure box.
        If e.KeyCode = Keys.Tab Then
            ValutaCHSC()
            If mChiusura > 0 Then
                ccData.Focus()
            Else
                edChiusura.Focus()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ValutaCHSC()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub edChiusura_KeyUp(sender As Object, e As KeyEventArgs) Handles edChiusura.KeyUp
        If e.KeyCode = Keys.Tab Then
            ' Tab only reads the closure; a failed parse sets mChiusura to 0.
            Int32.TryParse(edChiusura.Text, mChiusura)
            ccData.Focus()
        End If
    End Sub
    Private Sub ccData_KeyUp(sender As Object, e As KeyEventArgs) Handles ccData.KeyUp
        If e.KeyCode = Keys.Tab Then
            mData = ccData.Value
            edMatricolaRT.Focus()
        End If
    End Sub

    Private Sub edMatricolaRT_KeyUp(sender As Object, e As KeyEventArgs) Handles edMatricolaRT.KeyUp
        If e.KeyCode = Keys.Tab Then
            mMatricolaRT = edMatricolaRT.Text
            btnOK.Focus()
        End If
    End Sub

    Private Sub cmdTastiera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTastiera.Click

        Try
            ' Starts the configured keyboard program without waiting; any launch error is ignored.
            Shell(CFGManager.ProgrammaTastieraAVideo, AppWinStyle.NormalFocus, False, -1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub edNSCF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNSCF.Leave
        ' Leaving the box parses it, so clicking elsewhere also fills the closure and, when found,
        ' the date.
        ValutaCHSC()
    End Sub

    Private Sub btnCerca_Click(sender As Object, e As EventArgs) Handles btnCerca.Click
        ' Opens the return receipt search for this article and store. A chosen row fills date,
        ' receipt and closure, which btnOK_Click parses again through ConfermaDati.
        Dim x As New frmResoSC(mCodiceArticolo, mTagliaArticolo, mColoreArticolo, mNegozio, False)
        If x.ShowDialog = Windows.Forms.DialogResult.OK Then
            If x.Articolo IsNot Nothing Then
                ccData.Value = CDate(x.Articolo.DataScReso)
                edNSCF.Text = x.Articolo.NumScReso
                edChiusura.Text = x.Articolo.ChiusuraScReso
                btnOK.Focus()
            End If
        End If
    End Sub
End Class
