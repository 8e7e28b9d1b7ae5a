Imports DorvoRio.fendalia.common
Imports Xunit

' Customer and shop forms refuse a codice fiscale or partita IVA that fails these checks.
Public Class ValidaFormatoTests

    <Fact>
    Public Sub CodiceFiscale_checks_length_and_control_letter()
        ' A valid code gives an empty list of messages, and each failing input below gives exactly
        ' one message.
        Assert.Empty(ValidaFormato.CheckCodiceFiscale("RSSMRA80A01H501U"))
        ' This is the valid code with only its last letter changed, so only the control letter
        ' fails.
        Assert.Single(ValidaFormato.CheckCodiceFiscale("RSSMRA80A01H501X"))
        ' This one is one character short.
        Assert.Single(ValidaFormato.CheckCodiceFiscale("RSSMRA80A01H501"))
        Assert.Single(ValidaFormato.CheckCodiceFiscale(Nothing))
    End Sub

    <Fact>
    Public Sub CodiceFiscale_with_a_space_gets_a_message()
        ' A space in place of a letter still gives just one message.
        Assert.Single(ValidaFormato.CheckCodiceFiscale("RSSMRA80 01H501U"))
    End Sub

    <Fact>
    Public Sub PartitaIVA_checks_digits_and_Luhn()
        Assert.Empty(ValidaFormato.CheckPIVA("01234567897"))
        ' Only the final check digit differs from the valid number above.
        Assert.Single(ValidaFormato.CheckPIVA("01234567890"))
        ' A letter in the last place fails the digits-only check.
        Assert.Single(ValidaFormato.CheckPIVA("0123456789A"))
        Assert.Single(ValidaFormato.CheckPIVA("123"))
    End Sub

End Class
