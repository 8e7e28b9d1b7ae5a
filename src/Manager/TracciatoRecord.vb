Imports System.IO
Imports DorvoRio.fendalia.common

Namespace Manager

    ''' <summary>
    ''' Fixed-width record of the packing-list and order files. Each field is "start;length" or, for
    ''' numbers, "start;length;decimals" (start counted from 1, decimals implied), as the LSCfg.xml
    ''' keys read by LsbManager. The defaults given here are replaced by the keys of the same name
    ''' found in the configuration file, when it exists. Dates are written as yyyyMMdd.
    ''' </summary>
    Friend Class TracciatoRecord

        Private mCampi As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private mSeparatore As Char
        Private cfgParam As New GesCfgParam

        Public Sub New(ByVal Predefiniti As String(), ByVal FileCfg As String)
            mSeparatore = ";"c
            For Each def As String In Predefiniti
                Dim p() As String = def.Split("="c)
                mCampi(p(0)) = p(1)
            Next
            If File.Exists(FileCfg) Then
                Dim xml As New XMLFileConfig(FileCfg)
                Dim sep As String = xml.GetSettingDefault("SEPARATORE", Nothing)
                If Not String.IsNullOrEmpty(sep) Then mSeparatore = sep.Chars(0)
                For Each chiave As String In New List(Of String)(mCampi.Keys)
                    mCampi(chiave) = xml.GetSettingDefault(chiave, mCampi(chiave))
                Next
            End If
        End Sub

        Public ReadOnly Property Separatore() As Char
            Get
                Return mSeparatore
            End Get
        End Property

        Public ReadOnly Property Campo(ByVal Chiave As String) As String
            Get
                Return mCampi(Chiave)
            End Get
        End Property

        Private Sub Posizione(ByVal Chiave As String, ByRef Inizio As Integer, ByRef Lunghezza As Integer, ByRef Decimali As Integer)
            Decimali = 0
            If Not cfgParam.SplitKeyForNumber(mCampi(Chiave), mSeparatore, Inizio, Lunghezza, Decimali) AndAlso
               Not cfgParam.SplitKeyForString(mCampi(Chiave), mSeparatore, Inizio, Lunghezza) Then
                Throw New FormatException("Tracciato non valido per il campo " & Chiave & ": " & mCampi(Chiave))
            End If
        End Sub

        Public Function Lunghezza(ByVal Chiave As String) As Integer
            Dim inizio, lung, dec As Integer
            Posizione(Chiave, inizio, lung, dec)
            Return lung
        End Function

        ''' <summary>
        ''' Characters needed by the longest field, i.e. the length of a written record.
        ''' </summary>
        Public Function LunghezzaRecord() As Integer
            Dim massimo As Integer
            For Each chiave As String In mCampi.Keys
                Dim inizio, lung, dec As Integer
                Posizione(chiave, inizio, lung, dec)
                massimo = Math.Max(massimo, inizio + lung)
            Next
            Return massimo
        End Function

        Public Function Testo(ByVal Riga As String, ByVal Chiave As String) As String
            Dim inizio, lung, dec As Integer
            Posizione(Chiave, inizio, lung, dec)
            Return Riga.PadRight(inizio + lung).Substring(inizio, lung).Trim
        End Function

        Public Function Numero(ByVal Riga As String, ByVal Chiave As String) As Decimal
            Dim inizio, lung, dec As Integer
            Posizione(Chiave, inizio, lung, dec)
            Return cfgParam.StrToDec(Riga.PadRight(inizio + lung).Substring(inizio, lung), dec)
        End Function

        ''' <summary>
        ''' Date.MinValue when the field holds no valid yyyyMMdd date.
        ''' </summary>
        Public Function Data(ByVal Riga As String, ByVal Chiave As String) As Date
            Dim valore As Date
            If Date.TryParseExact(Testo(Riga, Chiave), "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, valore) Then
                Return valore
            End If
            Return Date.MinValue
        End Function

        ''' <summary>
        ''' Writes the value in its field: text left-aligned and cut to the length, numbers as digits
        ''' with the implied decimals, zero-padded on the left, dates as yyyyMMdd.
        ''' </summary>
        Public Sub Scrivi(ByVal Record As Char(), ByVal Chiave As String, ByVal Valore As Object)
            Dim inizio, lung, dec As Integer
            Posizione(Chiave, inizio, lung, dec)
            Dim s As String
            If TypeOf Valore Is Date Then
                s = CDate(Valore).ToString("yyyyMMdd")
            ElseIf TypeOf Valore Is Decimal OrElse TypeOf Valore Is Integer OrElse TypeOf Valore Is Long Then
                s = Math.Round(Math.Abs(CDec(Valore)) * CDec(10 ^ dec), 0, MidpointRounding.AwayFromZero).ToString("0").PadLeft(lung, "0"c)
            Else
                s = If(Valore Is Nothing, "", Valore.ToString)
            End If
            s = s.PadRight(lung).Substring(0, lung)
            s.CopyTo(0, Record, inizio, lung)
        End Sub

        Public Function NuovoRecord() As Char()
            Return New String(" "c, LunghezzaRecord()).ToCharArray
        End Function

    End Class

End Namespace
