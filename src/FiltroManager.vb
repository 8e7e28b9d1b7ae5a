Imports DorvoRio.fendalia.common

''' <summary>
''' The general print filters (Impostazioni > Filtri Stampe), kept in ConfigurationFiles\Stampe.xml
''' in the section "filtro" followed by the filter's name (e.g. filtroStandard): for each article
''' field below a key holding the chosen codes separated by commas, and the same key prefixed with
''' "Escludi" for the codes to leave out, which count only while the key AttivaEsclusioni is True.
''' </summary>
Public Class FiltroManager

    Private Shared ReadOnly Campi As String() = {"Articolo", "Marchio", "Reparto", "Gruppo", "Famiglia", "Sesso", "Fascia", "Tipologia", "Taglia", "Colore", "Modello", "Fornitore"}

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
            If condizioni.Count = 0 Then Return ""
            Return If(ConWhere, " WHERE ", "") & "(" & String.Join(" AND ", condizioni) & ")"
        Catch ex As Exception
            MyLog.SystemError("FiltroManager", "Errore nella lettura del filtro " & NomeFiltro, ex)
            Return ""
        End Try
    End Function

    Private Sub Aggiungi(ByVal condizioni As List(Of String), ByVal inizio As String, ByVal valori As String)
        Dim codici As List(Of String) = (From v In valori.Split(","c) Where v.Trim <> "" Select "'" & v.Trim.Replace("'", "''") & "'").ToList
        If codici.Count > 0 Then condizioni.Add(inizio & "(" & String.Join(",", codici) & ")")
    End Sub

End Class
