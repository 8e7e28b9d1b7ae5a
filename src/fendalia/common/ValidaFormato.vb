' Validates Italian identity and contact fields (tax code, VAT number, postal code, phone number,
' e-mail) held as strings. The list-returning checks stop at the first failed rule, so an empty
' list means the input passed and otherwise the list holds one Italian message for display. The
' tax-code and VAT checks are Shared, while the postal-code, phone and e-mail checks need an
' instance. The e-mail check returns a Boolean rather than messages. The only state shared between
' methods is the length constants.
Imports System.Text.RegularExpressions

Namespace fendalia.common
    
Public Class ValidaFormato

    ''' <summary>
    ''' The checks below require these lengths exactly and also insert them into their error
    ''' messages.
    ''' </summary>
    Public Const LEN_CF As Integer = 16
    Public Const LEN_PIVA As Integer = 11
    Public Const LEN_CAP As Integer = 5

    Public Shared Function CheckCodiceFiscale(ByVal CodiceFiscale As String) As List(Of String)

        Dim Errors As New List(Of String)()

        If CodiceFiscale Is Nothing Then
            Errors.Add("Codice Fiscale non inserito.")
            Return Errors
        End If

        'Controllo sulla lunghezza del codice fiscale.
        If CodiceFiscale.Length <> LEN_CF Then
            Errors.Add("La lunghezza del Codice Fiscale non è corretta:" & vbCrLf & "il Codice Fiscale dovrebbe essere lungo " & LEN_CF & " caratteri.")
            Return Errors
        End If

        'Coversione in maiuscolo e trasformazione in array.
        Dim OmocodiaSup As String = "LMNPQRSTUV"

        ' Upper-casing here lets lowercase input pass the letter lookups further down.
        CodiceFiscale = CodiceFiscale.ToUpper()
        Dim cf As Char() = CodiceFiscale.ToCharArray()
        Dim i As Integer = 0
        ' Positions 6 to 14 (zero-based), except 8 and 11, are scanned. Any letter found in
        ' OmocodiaSup is replaced by the digit of its index, so 'P' at index 3 becomes '3'.
        i = 6
        While i <= 14
            Select Case i
                Case 8, 11
                Case Else
                    Dim c As Integer = OmocodiaSup.IndexOf(cf(i))
                    If c <> -1 Then
                        cf(i) = CStr(c).ToCharArray()(0)
                    End If
            End Select
            i += 1
        End While

        Dim CheckCodeOk As Boolean = True

        Dim Odd As Integer() = New Integer(25) {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, _
         18, 19, 20, 21, 22, 23, 24, 25}
        Dim Even As Integer() = New Integer(25) {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, _
         20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}
        Dim sum As Integer = 0
        cf = CodiceFiscale.ToCharArray()
        Dim j As Integer = 0
        j = 0
        While j <= 14
            Dim c As Char = cf(j)

            ' A digit becomes the letter at the same index ('0' to 'A', '5' to 'F'), so one index
            ' into the 26-entry tables serves both letters and digits.
            Dim ix As Integer = "0123456789".IndexOf(c)
            If ix <> -1 Then
                c = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(ix, 1).ToCharArray()(0)
            End If

            ' Only letters and digits are expected here. Any other character yields -1 and is
            ' reported as an error before the table lookup.
            ix = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(c)
            If ix = -1 Then
                Errors.Add("Il Codice Fiscale contiene dei caratteri non ammessi:" & vbCrLf & "il Codice Fiscale dovrebbe contenere solo lettere e cifre.")
                Return Errors
            End If
            ' Because j is zero-based, even j means the 1st, 3rd, 5th… character, and those
            ' characters take their value from Even.
            If j Mod 2 = 0 Then
                ix = Even(ix)
            Else
                ix = Odd(ix)
            End If
            sum += ix
            j += 1
        End While
        ' The remainder selects the letter expected as the 16th character. For example, a sum of
        ' 53 gives 53 Mod 26 = 1, which means 'B'.
        CheckCodeOk = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(sum Mod 26, 1) = CodiceFiscale.Substring(15, 1)

        If Not CheckCodeOk Then
            Errors.Add("Il Codice Fiscale non è valido: " & vbCrLf & "il codice di controllo non corrisponde.")
        End If

        Return Errors

    End Function

    Public Shared Function CheckPIVA(ByVal piva As String) As List(Of String)

        Dim Errors As New List(Of String)()

        If piva Is Nothing Then
            Errors.Add("Partita IVA non inserita.")
            Return Errors
        End If

        'Controllo sulla lunghezza della partiva IVA
        If piva.Length <> LEN_PIVA Then
            Errors.Add("La lunghezza della partita IVA non è corretta:" & vbCrLf & "la partita IVA dovrebbe essere lunga " & LEN_PIVA & "  caratteri.")
            Return Errors
        End If

        'Controllo sui caratteri, dovrebbero essere tutti cifre
        Dim Pattern As String = "^[0-9]+$"
        Dim regEx As Regex = New Regex(Pattern, RegexOptions.IgnoreCase)

        If Not regEx.IsMatch(piva) Then
            Errors.Add("La partita IVA contiene dei caratteri non ammessi:" & vbCrLf & "la partita IVA dovrebbe contenere solo cifre.")
            regEx = Nothing
            Return Errors
        End If

        'Algoritmo Luhn
        Dim result As Integer = 0

        Dim pari, tmp, x As Integer
        result = 0
        x = 1
        ' The loop makes five passes with x = 1, 3, 5, 7, 9 over the first ten digits. The first
        ' digit of each pair is added as is. The second is doubled, and 9 is subtracted if the
        ' result exceeds 9, so 7 becomes 14 and then 5.
        For i As Integer = 1 To 9 Step 2
            pari = CInt(Mid(piva, x, 1))
            tmp = CInt(Mid(piva, (x + 1), 1)) * 2
            If (tmp > 9) Then
                tmp = tmp - 9
            End If
            result = result + pari + tmp
            x = x + 2
        Next i
        ' The expected 11th digit is (10 - result Mod 10) Mod 10. The outer Mod turns 10 into 0,
        ' so a result of 40 expects 0 and a result of 43 expects 7.
        If (Not (((10 - (result Mod 10)) Mod 10) = CInt(Right(piva, 1)))) Then
            Errors.Add("La partita IVA non è valida: " & vbCrLf & "il codice di controllo non corrisponde.")
        End If

        Return Errors

    End Function

    ''' <summary>
    ''' Verifica che l'email sia formalmente corretta
    ''' </summary>
    Public Function CheckEmailAddress(ByVal emailAddress As String) As Boolean

        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailAddressMatch As Match = Regex.Match(emailAddress, pattern)

        If emailAddressMatch.Success Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function CheckCAP(ByVal cap As String) As List(Of String)

        Dim Errors As List(Of String) = New List(Of String)()

        If cap Is Nothing Then
            Errors.Add("CAP non inserito.")
            Return Errors
        End If

        'Controllo sulla lunghezza del CAP
        If (cap.Length <> LEN_CAP) Then
            Errors.Add("La lunghezza del CAP non è corretta:" & vbCrLf & "il CAP dovrebbe essere lungo " & LEN_CAP & "  caratteri.")
            Return Errors
        End If

        ' The length is already fixed at five, so this accepts exactly five digits.
        If Not Regex.IsMatch(cap, "^[0-9]+\z") Then
            Errors.Add("Il CAP contiene dei caratteri non ammessi:" & vbCrLf & "il CAP dovrebbe contenere solo cifre.")
        End If

        Return Errors

    End Function

    Public Function CheckNrTelefonico(ByVal nrTel As String) As List(Of String)

        Dim Errors As List(Of String) = New List(Of String)()

        If nrTel Is Nothing Then
            Errors.Add("N. telefono/fax non inserito.")
            Return Errors
        End If

        Dim bOk As Boolean = True
        ' Only digits, '-', '/', '(' and ')' pass, so spaces or '+' produce the error. An empty
        ' string passes because the loop never runs.
        Dim permitted As String = "0123456789" & "-/-()"

        For Each ch As Char In nrTel
            If Not permitted.Contains(ch) Then
                bOk = False
                Exit For
            End If
        Next

        If Not bOk Then
            Errors.Add("Il n. telefonico contiene dei caratteri non ammessi:" & vbCrLf & "il n. telefonico dovrebbe contenere solo cifre o caratteri /-().")
        End If

        Return Errors

    End Function


End Class
End Namespace
