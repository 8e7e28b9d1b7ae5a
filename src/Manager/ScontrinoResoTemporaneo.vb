' Groups return-receipt rows that refer to the same original receipt, identified by the receipt
' number, closure number and date taken from the first row. Callers check each row with
' MiAppartiente, add matching ones with aggiungiRiga, then build a Scontrino from the collected
' rows.
Namespace Manager
Public Class ScontrinoResoTemporaneo

    ' Membri
    Private righe As List(Of Scontrino.Riga)
    Private numScontrino As Integer
    Private numChiusura As Integer
    Private dtaScontrino As Date
    Private CodiceLotteria As String
    Public Sub New(ByRef appRiga As Scontrino.Riga)
        righe = New List(Of Scontrino.Riga)
        numScontrino = appRiga.NumSCReso
        numChiusura = appRiga.NumChiusuraSCReso
        dtaScontrino = appRiga.DataSCReso
        Me.CodiceLotteria = appRiga.CodiceLotteria
    End Sub

    Public Function MiAppartiente(ByRef appRiga As Scontrino.Riga) As Boolean
        Try
            ' A row matches only when all three fields agree; the lottery code is not compared.
            If Me.numScontrino = appRiga.NumSCReso And Me.numChiusura = appRiga.NumChiusuraSCReso And Me.dtaScontrino = appRiga.DataSCReso Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub aggiungiRiga(ByRef appRiga As Scontrino.Riga)
        righe.Add(appRiga)
        ' The last added row's lottery code overwrites the earlier one.
        Me.CodiceLotteria = appRiga.CodiceLotteria
    End Sub


    Public Function getScontrino(ByRef sc As Scontrino) As Scontrino
        Return New Scontrino(sc, righe)
    End Function

End Class
End Namespace
