' Fills the row grid's lookup dropdowns for article attributes with code/description pairs read
' from Documenti_Desvar through the shared ctx context. Each attribute uses the same pattern:
' filter rows by a fixed Chiave value, collapse duplicates, sort, and bind the list to the
' gridRighe dropdown named after that attribute. The dropdowns must already exist on gridRighe
' before caricaDefinizioniArticoli runs.
Imports System.Data.SqlClient
Imports System.IO
Imports DorvoRio.My.Resources
Imports Janus.Windows.UI.StatusBar
Imports Janus.Windows.GridEX
Imports System.Text.RegularExpressions

Partial Public Class viewCreaPL
    Inherits viewBase

    ''' <summary>
    ''' The ten blocks are independent and differ only in the Chiave filter and the target dropdown,
    ''' so a new attribute needs one more block of the same shape.
    ''' </summary>
    Private Sub caricaDefinizioniArticoli()
        ' Taglia
        Dim qry = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "TAGLIA"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        ' Grouping on both Codice and Descrizione keeps one entry per distinct pair: three TAGLIA
        ' rows with code 42 and description 42 give one entry, but the same code under two
        ' descriptions gives two. ToList runs the query now, so the dropdown shows a snapshot
        ' until this method is called again.
        DirectCast(gridRighe.DropDowns("Taglia"), GridEX).SetDataBinding(qry.ToList, "Taglia")

        ' Colore
        Dim qry1 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "COLORE"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        ' Sorting is by Descrizione first and Codice only as a tie-break, so descriptions Blu and
        ' Rosso list in that order whatever their codes.
        DirectCast(gridRighe.DropDowns("Colore"), GridEX).SetDataBinding(qry1.ToList, "Colore")

        ' Marchio
        Dim qry2 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "MAR"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        ' Marchio and the later attributes use abbreviated Chiave values rather than the full
        ' words used for Taglia and Colore.
        DirectCast(gridRighe.DropDowns("Marchio"), GridEX).SetDataBinding(qry2.ToList, "Marchio")

        ' Reparto
        Dim qry3 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "REP"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        DirectCast(gridRighe.DropDowns("Reparto"), GridEX).SetDataBinding(qry3.ToList, "Reparto")

        ' Gruppo
        Dim qry4 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "GRP"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        DirectCast(gridRighe.DropDowns("Gruppo"), GridEX).SetDataBinding(qry4.ToList, "Gruppo")

        ' Famiglia
        Dim qry5 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "FAM"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        DirectCast(gridRighe.DropDowns("Famiglia"), GridEX).SetDataBinding(qry5.ToList, "Famiglia")

        ' Sesso
        Dim qry6 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "SES"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        DirectCast(gridRighe.DropDowns("Sesso"), GridEX).SetDataBinding(qry6.ToList, "Sesso")

        ' Fascia
        Dim qry7 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "FAS"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        DirectCast(gridRighe.DropDowns("Fascia"), GridEX).SetDataBinding(qry7.ToList, "Fascia")

        ' Modello
        Dim qry8 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "MOD"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        DirectCast(gridRighe.DropDowns("Modello"), GridEX).SetDataBinding(qry8.ToList, "Modello")

        ' File di composizione
        Dim qry9 = From obj As Documenti_Desvar In ctx.Documenti_Desvar
            Where obj.Chiave = "COM"
            Group By obj.Codice, obj.Descrizione Into Group
            Select Codice, Descrizione
            Order By Descrizione, Codice
        ' If no row has the Chiave value, the dropdown is bound to an empty list rather than left
        ' unchanged.
        DirectCast(gridRighe.DropDowns("Composizione"), GridEX).SetDataBinding(qry9.ToList, "Composizione")

    End Sub

End Class
