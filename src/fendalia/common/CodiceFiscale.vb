' Checks whether a 16-character string carries a valid final check character. Input that is
' missing or of the wrong length fails at once; otherwise the text is uppercased. Each of the
' first 15 characters is weighted through one of two 26-entry tables, chosen by whether its index
' is even or odd. The weights are summed, and the letter at position sum mod 26 is compared with
' the last character.
Namespace fendalia.common
Public Class CodiceFiscale

    Public Shared Function CheckCodiceFiscale(ByVal CodiceFiscale As String) As Boolean
        Dim valEvenOdd() As Integer = New System.Int32(25) {}
        Dim valEvenOddInverse() As Integer = New System.Int32(25) {}
        Dim i As Integer
        CheckCodiceFiscale = False
        ' Nothing, or any length other than 16, returns False without raising an error.
        If CodiceFiscale Is Nothing OrElse CodiceFiscale.Length <> 16 Then Exit Function
        'valori caratteri pari
        valEvenOdd(0) = 0
        valEvenOdd(1) = 1
        valEvenOdd(2) = 2
        valEvenOdd(3) = 3
        valEvenOdd(4) = 4
        valEvenOdd(5) = 5
        valEvenOdd(6) = 6
        valEvenOdd(7) = 7
        valEvenOdd(8) = 8
        valEvenOdd(9) = 9
        valEvenOdd(10) = 10
        valEvenOdd(11) = 11
        valEvenOdd(12) = 12
        valEvenOdd(13) = 13
        valEvenOdd(14) = 14
        valEvenOdd(15) = 15
        valEvenOdd(16) = 16
        valEvenOdd(17) = 17
        valEvenOdd(18) = 18
        valEvenOdd(19) = 19
        valEvenOdd(20) = 20
        valEvenOdd(21) = 21
        valEvenOdd(22) = 22
        valEvenOdd(23) = 23
        valEvenOdd(24) = 24
        valEvenOdd(25) = 25
        'valori caratteri dispari
        valEvenOddInverse(0) = 1
        valEvenOddInverse(1) = 0
        valEvenOddInverse(2) = 5
        valEvenOddInverse(3) = 7
        valEvenOddInverse(4) = 9
        valEvenOddInverse(5) = 13
        valEvenOddInverse(6) = 15
        valEvenOddInverse(7) = 17
        valEvenOddInverse(8) = 19
        valEvenOddInverse(9) = 21
        valEvenOddInverse(10) = 2
        valEvenOddInverse(11) = 4
        valEvenOddInverse(12) = 18
        valEvenOddInverse(13) = 20
        valEvenOddInverse(14) = 11
        valEvenOddInverse(15) = 3
        valEvenOddInverse(16) = 6
        valEvenOddInverse(17) = 8
        valEvenOddInverse(18) = 12
        valEvenOddInverse(19) = 14
        valEvenOddInverse(20) = 16
        valEvenOddInverse(21) = 10
        valEvenOddInverse(22) = 22
        valEvenOddInverse(23) = 25
        valEvenOddInverse(24) = 24
        valEvenOddInverse(25) = 23

        'maiuscolo
        CodiceFiscale = CodiceFiscale.ToUpper
        Dim chars() As Char = CodiceFiscale.ToCharArray

        'sostituzione caratteri di omocodia
        For i = 6 To 14
            ' Indices 8 and 11 are left alone. At the other indices from 6 to 14, a letter from L
            ' to V becomes the digit of its place in that string, so 'Q' becomes '4'.
            If i = 8 OrElse i = 11 Then
            Else
                Dim p As Integer = 0
                p = "LMNPQRSTUV".IndexOf(chars(i))
                If (p <> -1) Then
                    chars(i) = p.ToString().ToCharArray()(0)
                End If
            End If
        Next
        CheckCodiceFiscale = True

        If (CheckCodiceFiscale <> True) Then Return CheckCodiceFiscale

        'calcolo del carattere di controllo
        Dim sum As Integer = 0
        ' chars is rebuilt from the uppercased string before the checksum is taken.
        chars = CodiceFiscale.ToCharArray
        For i = 0 To 14
            Dim c As Char = chars(i)
            Dim cValore As Integer = "0123456789".IndexOf(c)
            If (cValore <> -1) Then
                ' A digit is turned into the letter at the same index, so '3' becomes 'D'. Digits
                ' 0 to 9 therefore weigh the same as A to J.
                c = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(cValore, 1).ToCharArray()(0)
            End If
            ' A character outside A-Z and 0-9 yields -1 here, and the code then returns False.
            cValore = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(c)
            If (cValore = -1) Then Return False
            If (i Mod 2 = 0) Then
                cValore = valEvenOddInverse(cValore)
            Else
                cValore = valEvenOdd(cValore)
            End If
            sum = sum + cValore
        Next
        ' The sum picks the expected letter; for example, a sum of 53 gives 53 mod 26 = 1, which
        ' is 'B'.
        CheckCodiceFiscale = ("ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(sum Mod 26, 1) = CodiceFiscale.Substring(15, 1))

    End Function
End Class
End Namespace
