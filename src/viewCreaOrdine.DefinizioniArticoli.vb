' Fills the lookup drop-downs of the order-row grid from the Documenti_Desvar table. Each
' drop-down receives the distinct Codice/Descrizione pairs stored under one value of Chiave,
' sorted by description and then by code.
Imports DorvoRio.Database
Imports Janus.Windows.GridEX
Imports System.Linq
Imports System.Data.Linq.SqlClient


Partial Public Class viewCreaOrdine
    Inherits viewBase

#Region "Carica gridex drop down"

    Private Sub caricaDefinizioniArticoli()
        ' Typed as IEnumerable so that each materialized list of anonymous Codice/Descrizione
        ' pairs can be assigned to the same variable in turn.
        Dim e As IEnumerable

        ' Grouping by both columns removes duplicate pairs. For example, three rows with Chiave
        ' "TAGLIA" and the same code and description yield one entry. ToList runs the query here,
        ' so the grid binds to an in-memory list rather than a deferred query.
        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "TAGLIA" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        ' The second argument of SetDataBinding is the data member name and matches the drop-down
        ' key.
        DirectCast(gridRighe.DropDowns("Taglia"), GridEX).SetDataBinding(e, "Taglia")

        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "COLORE" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        DirectCast(gridRighe.DropDowns("Colore"), GridEX).SetDataBinding(e, "Colore")

        ' The pattern repeats for each attribute, and each Chiave value pairs with one drop-down
        ' key.
        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "MAR" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        DirectCast(gridRighe.DropDowns("Marchio"), GridEX).SetDataBinding(e, "Marchio")

        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "REP" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        DirectCast(gridRighe.DropDowns("Reparto"), GridEX).SetDataBinding(e, "Reparto")

        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "GRP" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        DirectCast(gridRighe.DropDowns("Gruppo"), GridEX).SetDataBinding(e, "Gruppo")

        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "FAM" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        DirectCast(gridRighe.DropDowns("Famiglia"), GridEX).SetDataBinding(e, "Famiglia")

        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "SES" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        DirectCast(gridRighe.DropDowns("Sesso"), GridEX).SetDataBinding(e, "Sesso")

        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "FAS" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        DirectCast(gridRighe.DropDowns("Fascia"), GridEX).SetDataBinding(e, "Fascia")

        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "MOD" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        DirectCast(gridRighe.DropDowns("Modello"), GridEX).SetDataBinding(e, "Modello")

        e = (From obj In ctx.Documenti_Desvar Where obj.Chiave = "COM" Group By obj.Codice, obj.Descrizione Into Group Select Codice, Descrizione Order By Descrizione, Codice).ToList
        ' If a Chiave value has no rows, its drop-down is bound to an empty list.
        DirectCast(gridRighe.DropDowns("Composizione"), GridEX).SetDataBinding(e, "Composizione")


    End Sub

#End Region


End Class
