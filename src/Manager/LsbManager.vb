' Loads a delimited price list file into memory, using column keys read from an XML configuration,
' and answers lookups by article and size. The constructor first reads the separator and the key
' for each column into shared fields. It then parses every line into an item and sorts the items
' with the nested comparer. Lookups and price rewrites build a probe item and binary-search that
' sorted list, so they rely on the sort and on using the same comparer. Failures are logged rather
' than thrown.
Imports System.IO

Imports DorvoRio.fendalia.common

Namespace Manager
''' <summary>
''' Gestione LIstino SBatch
''' </summary>
''' <remarks></remarks>
Public Class LsbManager

    ''' <summary>
    ''' One row of the price list: article code, size, cost, sale price and VAT rate, with ToString
    ''' giving the text key that the comparer sorts on.
    ''' </summary>
    Public Class LSBItem

        ''' <summary>
        ''' Codice articolo del prodotto, serve per specificare SKU (Stock keeping unit) e depositare versioni
        ''' alternative dello stesso prodotto 
        ''' </summary>
        ''' <remarks></remarks>
        Private mArticolo As String
        ''' <summary>
        ''' PLU della variante
        ''' </summary>
        ''' <remarks></remarks>
        Private mTaglia As String
        ''' <summary>
        ''' Costo unitario della variante
        ''' </summary>
        ''' <remarks></remarks>
        Private mCosto As Decimal
        ''' <summary>
        ''' Prezzo di vendita
        ''' </summary>
        ''' <remarks></remarks>
        Private mPrezzo As Decimal

        ''' <summary>
        ''' Holds the VAT rate read from the file, or the default from CFGManager.IVA when the
        ''' column is not configured, cannot be split, or lies beyond the end of the line.
        ''' </summary>
        Private mAliquotaIva As String

        Property Articolo() As String
            Get
                Return mArticolo
            End Get
            Set(ByVal value As String)
                mArticolo = value
            End Set
        End Property

        Property Taglia() As String
            Get
                Return mTaglia
            End Get
            Set(ByVal value As String)
                mTaglia = value
            End Set
        End Property

        Property Costo() As Decimal
            Get
                Return mCosto
            End Get
            Set(ByVal value As Decimal)
                mCosto = value
            End Set
        End Property

        Property Prezzo() As Decimal
            Get
                Return mPrezzo
            End Get
            Set(ByVal value As Decimal)
                mPrezzo = value
            End Set
        End Property

        Property AliquotaIva() As String
            Get
                Return mAliquotaIva
            End Get
            Set(ByVal value As String)
                mAliquotaIva = value
            End Set
        End Property

        ''' <summary>
        ''' Builds the sort key, e.g. " A100 " and "42 " give "A100, 42"; both values must be
        ''' non-Nothing or Trim throws.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Articolo.Trim & ", " & Taglia.Trim
        End Function

    End Class

    ''' <summary>
    ''' Column keys filled from the XML configuration and passed to the split helpers during
    ''' parsing; being Shared, they are overwritten by every new instance and read by all of them.
    ''' </summary>
    Private Shared ARTICOLO As String
    Private Shared TAGLIA As String
    Private Shared COSTO As String
    Private Shared PREZZO As String
    Private Shared IVA As String

    ''' <summary>
    ''' Only the first character of this value is used as the field separator; an empty or Nothing
    ''' value makes CaricaFile throw, log and clear the list.
    ''' </summary>
    Private Shared SEPARATORE As String

    ''' <summary>
    ''' Sorted with lsbItemComp; stays Nothing when the file was not found or parsing threw, and
    ''' lookups then find nothing.
    ''' </summary>
    Private lstItems As List(Of LSBItem)

    ''' <summary>
    ''' Compares items as "Articolo, Taglia" text. When either item has an empty size, only the article codes
    ''' are compared.
    ''' </summary>
    Public Class LSBItemComparer
        Implements IComparer(Of LSBItem)

        Public Function Compare(x As LsbManager.LSBItem, y As LsbManager.LSBItem) As Integer Implements System.Collections.Generic.IComparer(Of LsbManager.LSBItem).Compare
            ' VB string comparison treats Nothing as equal to String.Empty, so a size left Nothing
            ' also falls back to comparing only the article. Example: ("A1","42") vs ("A1","44")
            ' compares "A1, 42" with "A1, 44", but ("A1","") vs ("A1","44") returns 0, so a search
            ' without a size matches any size of that article.
            If x.Taglia <> String.Empty AndAlso y.Taglia <> String.Empty Then
                Return String.Compare(x.ToString, y.ToString)
            Else
                Return String.Compare(x.Articolo, y.Articolo)
            End If
        End Function
    End Class

    Private lsbItemComp As New LSBItemComparer()
    Private cfgParam As New GesCfgParam
    Private CfgFileOK As Boolean
    Private Const strChiave_Log As String = "LsbManager"

    ''' <summary>
    ''' Errors are only logged and the instance is still created, so callers must expect lookups to
    ''' return Nothing.
    ''' </summary>
    Public Sub New(ByVal strFileLSB As String)
        If strFileLSB IsNot Nothing AndAlso strFileLSB <> "" Then

            ' The configuration must be loaded first because CaricaFile reads the column keys it
            ' fills.
            CfgFileOK = CaricaStrutturaFileLsb(System.Windows.Forms.Application.StartupPath & "\ConfigurationFiles\" & "LSCfg.xml")
            If Not CfgFileOK Then MyLog.SystemFatal(strChiave_Log, "File di configurazione LSB non corretto")

            If System.IO.File.Exists(strFileLSB) Then
                If Not CaricaFile(strFileLSB) Then MyLog.SystemFatal(strChiave_Log, "File LSB non compatibile con le specifiche")
            Else
                MyLog.SystemError(strChiave_Log, "File LSB non trovato o percorso errato: " & strFileLSB)
            End If

        Else
            MyLog.SystemFatal(strChiave_Log, "File LSB mancante")
        End If
    End Sub

    Private Function CaricaStrutturaFileLsb(pathFileCfg As String) As Boolean
        Try
            Dim grRow As XMLFileConfig = New XMLFileConfig(pathFileCfg)

            ' Each required key aborts with False when it cannot be assigned; the IVA key is
            ' optional, its result is ignored and IVA may stay Nothing.
            If Not cfgParam.AssegnaParametroStr(SEPARATORE, "SEPARATORE", grRow) Then Return False
            If Not cfgParam.AssegnaParametroStr(ARTICOLO, "ARTICOLO", grRow) Then Return False
            If Not cfgParam.AssegnaParametroStr(TAGLIA, "TAGLIA", grRow) Then Return False
            If Not cfgParam.AssegnaParametroStr(COSTO, "COSTO", grRow) Then Return False
            If Not cfgParam.AssegnaParametroStr(PREZZO, "PREZZO", grRow) Then Return False
            cfgParam.AssegnaParametroStr(IVA, "IVA", grRow)

            Return True

        Catch ex As Exception
            MyLog.SystemError(strChiave_Log, "Errore in carica Struttura file LSB.", ex)
            Return False
        End Try
    End Function

    Private Function CaricaFile(ByVal strFileLSB As String) As Boolean
        Dim strLine As String

        Dim index As Integer
        Dim Lunghezza As Integer
        Dim dotPosition As Integer
        Dim ReadValue As StreamReader = Nothing
        Dim NewLSBItem As LSBItem

        If strFileLSB Is Nothing Then Return False
        Try

            Dim s As Char = SEPARATORE.Chars(0)
            lstItems = New List(Of LSBItem)

            ReadValue = New StreamReader(strFileLSB, System.Text.Encoding.UTF8)

            Do While (Not ReadValue.EndOfStream)
                ' Quotes are removed before positions are taken, so the configured positions refer
                ' to the line without quotes.
                strLine = ReadValue.ReadLine.Replace("""", "")
                NewLSBItem = New LSBItem

                ' Positions are recomputed from the same keys for every line; a False result stops
                ' the load at once, and Finally still closes the reader.
                If Not cfgParam.SplitKeyForString(ARTICOLO, s, index, Lunghezza) Then Return False
                NewLSBItem.Articolo = strLine.Substring(index, Lunghezza).Trim

                If Not cfgParam.SplitKeyForString(TAGLIA, s, index, Lunghezza) Then Return False
                NewLSBItem.Taglia = strLine.Substring(index, Lunghezza).Trim

                If Not cfgParam.SplitKeyForNumber(COSTO, s, index, Lunghezza, dotPosition) Then Return False
                NewLSBItem.Costo = cfgParam.StrToDec(strLine.Substring(index, Lunghezza).Trim, dotPosition)

                If Not cfgParam.SplitKeyForNumber(PREZZO, s, index, Lunghezza, dotPosition) Then Return False
                NewLSBItem.Prezzo = cfgParam.StrToDec(strLine.Substring(index, Lunghezza).Trim, dotPosition)

                ' The length check keeps Substring from throwing on lines shorter than the VAT
                ' column; any failure here falls back to the default rate instead of rejecting the
                ' row.
                If IVA IsNot Nothing AndAlso cfgParam.SplitKeyForString(IVA, s, index, Lunghezza) AndAlso strLine.Length >= index + Lunghezza Then
                    NewLSBItem.AliquotaIva = strLine.Substring(index, Lunghezza).Trim
                Else
                    NewLSBItem.AliquotaIva = CFGManager.IVA
                End If

                ' With this option on, a single row with zero price or cost throws, and the Catch
                ' discards the whole list, not just that row.
                If CFGManager.PLCaricaSoloListinoConPrezzoECostoNoZero Then
                    If NewLSBItem.Prezzo = 0 Or NewLSBItem.Costo = 0 Then
                        Throw New Exception("ERRORE! Costo o prezzo a 0 non è previsto dal programma. Verificare l'articolo " & NewLSBItem.Articolo & ", taglia " & NewLSBItem.Taglia)
                    End If
                End If

                lstItems.Add(NewLSBItem)
            Loop

            ReadValue.Close()

            lstItems.Sort(lsbItemComp)
            Return True
        Catch ex As Exception
            MyLog.SystemError(strChiave_Log, "Errore in carica file LSB.", ex)
            lstItems = Nothing
            Return False
        Finally
            Try
                ' Runs on every exit path; the inner Try absorbs the error when the reader was
                ' never created or is already closed.
                ReadValue.Close()
            Catch ex As Exception
            End Try
        End Try
    End Function

    Public Function OttieniValori(ByVal strArticolo As String, ByVal strTaglia As String) As LSBItem

        Dim lsbr As LSBItem = New LSBItem
        Dim index As Integer

        Try
            If lstItems Is Nothing Then Return Nothing

            lsbr.Articolo = strArticolo
            lsbr.Taglia = strTaglia
            ' BinarySearch returns the index of some matching item, not necessarily the first, so
            ' with an empty size any variant of the article may come back.
            index = lstItems.BinarySearch(lsbr, lsbItemComp)

            If index >= 0 Then Return lstItems(index)
            Return Nothing

        Catch ex As Exception
            MyLog.SystemError(strChiave_Log, "Errore in Ottieni Valori.", ex)
            Return Nothing
        End Try

    End Function

    Public Sub RiscriviValori(ByVal strArticolo As String, ByVal strTaglia As String, ByVal decPrezzo As Decimal)
        Dim lsbr As New LSBItem
        Dim index As Integer

        Try
            If Not lstItems Is Nothing Then

                lsbr.Articolo = strArticolo
                lsbr.Taglia = strTaglia

                index = lstItems.BinarySearch(lsbr, lsbItemComp)

                If index >= 0 Then
                    ' Only the in-memory price changes; the cost and the source file are
                    ' untouched, and an item that is not found is ignored.
                    lstItems.Item(index).Prezzo = decPrezzo
                End If
            End If
        Catch ex As Exception
            MyLog.SystemError(strChiave_Log, "Errore nelle impostazione dei valori costo/prezzo.", ex)
        End Try
    End Sub


End Class
End Namespace
