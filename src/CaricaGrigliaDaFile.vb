Option Explicit On

Public Class CaricaGrigliaDaFile
    Private nfile As Integer

    Public Sub New(ByVal strFileTXT As String)
        Try
            ApriFile(strFileTXT)
        Catch ex As Exception
            Throw New Exception("Errore nell'apertura del file di Barcode", ex)
        End Try

    End Sub

    Public Function AvviaProcedura() As List(Of SelectTaglieColori.ArticoloSelezionato)
        Dim lstArt As New List(Of SelectTaglieColori.ArticoloSelezionato)
        Dim strRigaLetta As String
        Dim aRigaLetta() As String 'Array di informazioni lette da una riga del file

        With lstArt
            Try
            Do Until EOF(nfile)

                'Leggi una riga del file
                strRigaLetta = LineInput(nfile)
                If strRigaLetta IsNot Nothing AndAlso strRigaLetta <> "" Then

                    'Ora ho la riga. Trasformola in una tabella Split
                    aRigaLetta = Split(strRigaLetta, ";")

                    'Controllo il numero di campi separati da ; che ci sono nel file
                    'Articolo | Quantit?   oppure    Articolo | Quantit? | Prezzo
                    Select Case aRigaLetta.Count
                        Case 2
                            ' CDec parses with the current culture, so "2,5" is 2.5 under Italian
                            ' settings.
                            lstArt.Add(New SelectTaglieColori.ArticoloSelezionato(aRigaLetta(0), CDec(aRigaLetta(1))))
                        Case 3
                            lstArt.Add(New SelectTaglieColori.ArticoloSelezionato(aRigaLetta(0), CDec(aRigaLetta(1)), CDec(aRigaLetta(2))))
                        ' Any other field count stops the whole import.
                        Case Else
                            ' Close before throwing so the write lock taken at open is released
                            ' and the file is not left held.
                            FileClose(nfile)
                            Throw New Exception("Errore: il file contiene una stringa errata:" & strRigaLetta)
                    End Select
                End If
            Loop
            Catch
                ChiudiFile()
                Throw
            End Try
        End With

        'Chiudi il file
        ChiudiFile()

        Return lstArt
    End Function

    Public Sub ApriFile(ByVal strFileTXT As String)
        ' Releases any file held from an earlier open. The error from closing when none is open is
        ' swallowed.
        ChiudiFile()

        'Apertura file
        Try
            nfile = FreeFile()
            ' LockWrite lets others read the file but not write to it while it is being imported.
            FileOpen(nfile, strFileTXT, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ChiudiFile()
        Try
            FileClose(nfile)
        Catch ex As Exception
            'file non aperto
        End Try
    End Sub

End Class
