Imports System.Data.SqlClient
Imports System.Data.Common

Namespace fendalia.common


    ''' <summary>
    ''' Helpers that read typed settings from an XMLFileConfig and parse fixed-width text fields.
    ''' The class keeps no state, so one instance can serve any number of calls.
    ''' </summary>
    Public Class GesCfgParam

        Public Function AssegnaParametroInt(ByRef Param As Integer, ByVal Paramstr As String, ByVal XMLFile As XMLFileConfig) As Boolean
            Dim strvalue As String
            ' A missing key comes back as Nothing. The function then returns False and leaves
            ' Param untouched, so the caller's earlier value acts as the default.
            strvalue = XMLFile.GetSettingDefault(Paramstr, Nothing)
            If strvalue Is Nothing Or Not (IsNumeric(strvalue)) Then
                AssegnaParametroInt = False
            Else
                ' CInt rounds half to even, so "2.5" gives 2. A numeric value too large for
                ' Integer makes CInt throw, and this function does not catch it.
                Param = CInt(strvalue)
                AssegnaParametroInt = True
            End If

        End Function

        Public Function AssegnaParametroStr(ByRef Param As String, ByVal Paramstr As String, ByVal XMLFile As XMLFileConfig) As Boolean
            Dim strvalue As String
            strvalue = XMLFile.GetSettingDefault(Paramstr, Nothing)
            ' An empty string still counts as found and is copied into Param.
            If strvalue Is Nothing Then
                AssegnaParametroStr = False
            Else
                Param = strvalue
                AssegnaParametroStr = True
            End If

        End Function

        ''' <summary>
        ''' The key has the form start, length and decimals joined by sep, with start counted from
        ''' 1. For example "5;10;2" with ';' gives startKey 4, lenkey 10 and ndec 2. Parts after the
        ''' third are ignored. A Nothing key or a non-numeric part ends in the Catch and returns
        ''' False, but any ByRef outputs already assigned keep their new values.
        ''' </summary>
        Public Function SplitKeyForNumber(ByVal key As String, ByVal sep As Char, ByRef startKey As Integer, ByRef lenkey As Integer, ByRef ndec As Integer) As Boolean
            Dim word() As String

            Try

                word = key.Split(sep)
                If UBound(word) > 1 Then
                    startKey = CInt(word(0)) - 1
                    lenkey = CInt(word(1))
                    ndec = CInt(word(2))
                    SplitKeyForNumber = True
                Else
                    SplitKeyForNumber = False
                End If

            Catch ex As Exception
                SplitKeyForNumber = False
            End Try

        End Function

        ''' <summary>
        ''' This is the two-part form of SplitKeyForNumber: "1,8" with ',' gives startKey 0 and
        ''' lenkey 8. A single part returns False.
        ''' </summary>
        Public Function SplitKeyForString(ByVal key As String, ByVal sep As Char, ByRef startKey As Integer, ByRef lenkey As Integer) As Boolean
            Dim word() As String

            Try

                word = key.Split(sep)
                If UBound(word) > 0 Then
                    startKey = CInt(word(0)) - 1
                    lenkey = CInt(word(1))
                    SplitKeyForString = True
                Else
                    SplitKeyForString = False
                End If

            Catch ex As Exception
                SplitKeyForString = False
            End Try

        End Function

        ''' <summary>
        ''' The last ndec characters hold the implied decimals. For example "-12345" with ndec 2
        ''' splits into "-123" and "45", giving -123.45. Any parse failure yields 0.
        ''' </summary>
        Public Function StrToDec(ByVal testo As String, ByVal ndec As Integer) As Decimal
            Dim nbefo As String = "0", nafte As String = "0", deci As Decimal

            Try

                testo = testo.Trim()


                ' With no implied decimals, CDec parses the whole text and follows the current
                ' culture's separators.
                If ndec = 0 Then
                    deci = CDec(testo)
                ElseIf testo.Length < ndec Then
                    deci = 0
                ElseIf testo.Length = ndec Then
                    ' When the text is exactly ndec long, it is all fraction: "045" with ndec 3
                    ' gives 0.045.
                    nafte = Right(testo, ndec)
                    If IsNumeric(nafte) Then
                        deci = CDec(nafte) / (10 ^ ndec)
                    Else
                        deci = 0
                    End If

                Else
                    If ndec > 0 Then
                        nafte = Right(testo, ndec)
                    End If
                    nbefo = Left(testo, Len(testo) - ndec)
                    If IsNumeric(nbefo) And IsNumeric(nafte) Then
                        ' The sign is tested on the text, not the value, so "-005" with ndec 2
                        ' becomes "-0" minus 0.05 = -0.05 instead of +0.05.
                        If nbefo.StartsWith("-") Then
                            deci = CDec(nbefo) - CDec(nafte) / (10 ^ ndec)
                        Else
                            deci = CDec(nbefo) + CDec(nafte) / (10 ^ ndec)
                        End If
                    Else
                        deci = 0
                    End If
                End If

            Catch
                deci = 0
            End Try

            StrToDec = deci

        End Function

        Public Function StrToInt(ByVal testo As String) As Integer
            Dim Iret As Integer

            ' Nothing compares equal to "" in VB, so both Nothing and empty text return 0 here.
            If testo = Nothing OrElse testo = String.Empty Then
                Return 0
            End If

            Try
                If IsNumeric(testo) Then
                    ' "2.5" passes IsNumeric and becomes 2. An out-of-range value throws inside
                    ' CInt and returns 0 through the Catch.
                    Iret = CInt(testo)
                    Return Iret
                Else
                    Return 0
                End If
            Catch
                Return 0
            End Try

        End Function


    End Class
End Namespace
