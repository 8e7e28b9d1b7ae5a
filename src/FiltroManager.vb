Imports DorvoRio.fendalia.common

''' <summary>
''' The general print filters (Impostazioni > Filtri Stampe), kept in ConfigurationFiles\Stampe.xml
''' in the section "filtro" followed by the filter's name (e.g. filtroStandard): for each article
''' field below a key holding the chosen codes separated by commas, and the same key prefixed with
''' "Escludi" for the codes to leave out, which count only while the key AttivaEsclusioni is True.
''' frmFiltroGenerale writes them, with the season letters (Stagione), the article-master seasons
''' (AnnoStagione, year and letter), the orders whose articles are kept (Ordine, IDOrdineT) and what
''' to do with continuative articles (Continuativi Includi/Escludi/Solo; SoloStagioniAnagrafica: the
''' AnnoStagione choice holds for them too).
''' </summary>
Public Class FiltroManager

    Private Shared ReadOnly Campi As String() = {"Articolo", "Marchio", "Reparto", "Gruppo", "Famiglia", "Sesso", "Fascia", "Tipologia", "Taglia", "Colore", "Modello", "Fornitore", "Stagione"}

    ''' <summary>
    ''' The filter as an SQL condition on the article table named Tabella, e.g.
    ''' (Articolo.Marchio IN ('M1','M2') AND Articolo.Colore NOT IN ('01')); with ConWhere it starts
    ''' with " WHERE ". An empty string when the filter selects nothing or can't be read.
    ''' </summary>
    Public Function RitornaStringaSql(ByVal ConWhere As Boolean, ByVal NomeFiltro As String, ByVal Tabella As String) As String
        Try
            Dim xml As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
            Dim sezione As String = "filtro" & NomeFiltro
            Dim esclusioni As Boolean = xml.GetNodeDefault(sezione, "AttivaEsclusioni", "False").ToLower = "true"
            Dim condizioni As New List(Of String)
            For Each campo As String In Campi
                Aggiungi(condizioni, Tabella & "." & campo & " IN ", xml.GetNodeDefault(sezione, campo, ""))
                If esclusioni Then Aggiungi(condizioni, Tabella & "." & campo & " NOT IN ", xml.GetNodeDefault(sezione, "Escludi" & campo, ""))
            Next
            Dim continuativo As String = "ISNULL(" & Tabella & ".Continuativo,'') <> ''"
            Select Case xml.GetNodeDefault(sezione, "Continuativi", "Includi")
                Case "Escludi" : condizioni.Add("NOT " & continuativo)
                Case "Solo" : condizioni.Add(continuativo)
            End Select
            Dim stagioni As String = Codici(xml.GetNodeDefault(sezione, "AnnoStagione", ""))
            If stagioni <> "" Then
                stagioni = "(" & Tabella & ".Anno + " & Tabella & ".Stagione) IN " & stagioni
                If xml.GetNodeDefault(sezione, "SoloStagioniAnagrafica", "False").ToLower <> "true" Then stagioni = "(" & stagioni & " OR " & continuativo & ")"
                condizioni.Add(stagioni)
            End If
            Dim ordini As String = Codici(xml.GetNodeDefault(sezione, "Ordine", ""))
            If ordini <> "" Then condizioni.Add(Tabella & ".IDArticolo IN (SELECT IDArticolo FROM OrdineD WHERE IDOrdineT IN " & ordini & ")")
            If condizioni.Count = 0 Then Return ""
            Return If(ConWhere, " WHERE ", "") & "(" & String.Join(" AND ", condizioni) & ")"
        Catch ex As Exception
            MyLog.SystemError("FiltroManager", "Errore nella lettura del filtro " & NomeFiltro, ex)
            Return ""
        End Try
    End Function

    Private Sub Aggiungi(ByVal condizioni As List(Of String), ByVal inizio As String, ByVal valori As String)
        Dim lista As String = Codici(valori)
        If lista <> "" Then condizioni.Add(inizio & lista)
    End Sub

    ' The comma-separated codes as an SQL list ('a','b'); an empty string when there are none.
    Private Function Codici(ByVal valori As String) As String
        Dim lista As List(Of String) = (From v In valori.Split(","c) Where v.Trim <> "" Select "'" & v.Trim.Replace("'", "''") & "'").ToList
        Return If(lista.Count > 0, "(" & String.Join(",", lista) & ")", "")
    End Function

End Class
