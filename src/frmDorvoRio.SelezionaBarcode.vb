' Builds the SQL text that looks up articles by barcode, with their stock summed over stores, for
' the form's barcode selection. Two configuration flags choose among three query shapes: without a
' season column, with a rewritten season code, or with the unchanged season plus the article ID.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports DorvoRio.Manager
Imports DorvoRio.AppModule
Imports DorvoRio.Manager.utility
Imports Microsoft.Win32
Imports DorvoRio.PrintDialog
Imports log4net
Imports log4net.Config
Imports DorvoRio.Report
Imports dejavu.createOrdine
Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so a single value is held for every instance of the form; it starts at 0.
    ''' </summary>
    Public Shared objTabViewOpened As Integer = 0
    Public Shared selectedPanelName As String = ""

    Public Function initCmdSelezionaBarcodeCommandText() As String
        Dim selectBarcodeCommand As String = Nothing


        If CFGManager.ChiediStagioneArticoli = False Then
            selectBarcodeCommand = "SELECT  Ar.Articolo, Ar.Descrizione, Ar.Taglia, Ar.Colore, Ar.Prezzo, SUM(ISNULL(Giacenza.GiacenzaTotale,0)) AS Giacenza " & _
                    " FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale FROM Giacenza " & _
                    " INNER JOIN Negozio ON Negozio.IDNegozio=Giacenza.IDNegozio" & _
                    " WHERE (Giacenza.IDNegozio LIKE @IDNegozio) AND (ISNULL(Negozio.Disabilitato,0)=0)) AS Giacenza RIGHT OUTER JOIN Articolo AS Ar ON Giacenza.IDArticolo = Ar.IDArticolo" & _
                    " INNER JOIN Barcode AS Bc ON Ar.IDArticolo = Bc.IDArticolo" & _
                    " WHERE (Bc.Barcode  LIKE @codice AND Ar.Stato = @StatoArticolo)" & _
                    " GROUP BY Ar.Descrizione, Ar.Articolo, Ar.Taglia, Ar.Colore, Ar.Prezzo"
        ElseIf CFGManager.ChiediStagioneArticoli = True Then
            If CFGManager.ChiediDettaglioStagioneArticoli = False Then
                selectBarcodeCommand = "SELECT  Ar.Articolo, Ar.Descrizione, Ar.Taglia, Ar.Colore, Ar.Anno+REPLACE(REPLACE(Ar.stagione,'I','A'),'E','P') As Stagione, Ar.Prezzo, SUM(ISNULL(Giacenza.GiacenzaTotale,0)) AS Giacenza " & _
                        " FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale FROM Giacenza " & _
                        " INNER JOIN Negozio ON Negozio.IDNegozio=Giacenza.IDNegozio" & _
                        " WHERE (Giacenza.IDNegozio LIKE @IDNegozio) AND (ISNULL(Negozio.Disabilitato,0)=0)) AS Giacenza RIGHT OUTER JOIN Articolo AS Ar ON Giacenza.IDArticolo = Ar.IDArticolo" & _
                        " INNER JOIN Barcode AS Bc ON Ar.IDArticolo = Bc.IDArticolo" & _
                        " WHERE (Bc.Barcode  LIKE @codice AND Ar.Stato = @StatoArticolo)" & _
                        " GROUP BY Ar.Descrizione, Ar.Articolo, Ar.Taglia, Ar.Colore, Ar.Prezzo, Ar.Anno+REPLACE(REPLACE(Ar.stagione,'I','A'),'E','P')"
            Else
                ' Keeps the season letters unchanged and also returns Ar.IdArticolo, which is
                ' grouped too so each article ID gets its own row.
                selectBarcodeCommand = "SELECT  Ar.Articolo, Ar.Descrizione, Ar.Taglia, Ar.Colore, Ar.Anno+Ar.stagione As Stagione, Ar.Prezzo, SUM(ISNULL(Giacenza.GiacenzaTotale,0)) AS Giacenza , Ar.IdArticolo" & _
                       " FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale FROM Giacenza " & _
                       " INNER JOIN Negozio ON Negozio.IDNegozio=Giacenza.IDNegozio" & _
                       " WHERE (Giacenza.IDNegozio LIKE @IDNegozio) AND (ISNULL(Negozio.Disabilitato,0)=0)) AS Giacenza RIGHT OUTER JOIN Articolo AS Ar ON Giacenza.IDArticolo = Ar.IDArticolo" & _
                       " INNER JOIN Barcode AS Bc ON Ar.IDArticolo = Bc.IDArticolo" & _
                       " WHERE (Bc.Barcode  LIKE @codice AND Ar.Stato = @StatoArticolo)" & _
                       " GROUP BY Ar.Descrizione, Ar.Articolo, Ar.Taglia, Ar.Colore, Ar.Prezzo, Ar.Anno+Ar.stagione, Ar.IDArticolo"
            End If
        End If
        ' The returned text still needs values bound for @IDNegozio, @codice and @StatoArticolo
        ' before it can run.
        Return selectBarcodeCommand

    End Function


End Class
