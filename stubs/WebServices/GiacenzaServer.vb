' Part of the small replacement of the wcfGiacenze web service (see Program.vb): answers the stock of an
' article (by IDArticolo) or of every article with one code (Articolo.Articolo) in each shop, from the
' head-office Giacenza table.
Imports System.Data.SqlClient
Imports DorvoRio.TorleVel

Namespace WebServices

    Public Class GiacenzaServer
        Implements iGiacenzaServer

        Public Function GetGiacenzaByID(ByVal strIDArticolo As String) As ItemGiacenza() Implements iGiacenzaServer.GetGiacenzaByID
            Return Leggi("SELECT g.* FROM Giacenza g WHERE g.IDArticolo = @Valore ORDER BY g.IDNegozio", strIDArticolo)
        End Function

        Public Function GetGiacenzaByCod(ByVal strCodice As String) As ItemGiacenza() Implements iGiacenzaServer.GetGiacenzaByCod
            Return Leggi("SELECT g.* FROM Giacenza g INNER JOIN Articolo a ON a.IDArticolo = g.IDArticolo WHERE a.Articolo = @Valore ORDER BY g.IDArticolo, g.IDNegozio", strCodice)
        End Function

        Private Shared Function Leggi(ByVal sql As String, ByVal valore As String) As ItemGiacenza()
            Dim lst As New List(Of ItemGiacenza)
            Using cn As New SqlConnection(Db.ConnectionString)
                cn.Open()
                Using tr As SqlTransaction = cn.BeginTransaction()
                    Using dr As SqlDataReader = Comando(tr, sql, "@Valore", valore).ExecuteReader()
                        While dr.Read()
                            Dim g As New ItemGiacenza
                            g.mIDArticolo = dr("IDArticolo").ToString : g.mIDNegozio = dr("IDNegozio").ToString
                            g.mOrdinato = N(dr("Ordinato")) : g.mPackingList = N(dr("PackingList"))
                            g.mCaricoBolleServer = N(dr("CaricoBolleServer")) : g.mScaricoBolleServer = N(dr("ScaricoBolleServer"))
                            g.mCaricoScontriniServer = N(dr("CaricoScontriniServer")) : g.mScaricoScontriniServer = N(dr("ScaricoScontriniServer"))
                            g.mCaricoBolleClient = N(dr("CaricoBolleClient")) : g.mScaricoBolleClient = N(dr("ScaricoBolleClient"))
                            g.mCaricoScontriniClient = N(dr("CaricoScontriniClient")) : g.mScaricoScontriniClient = N(dr("ScaricoScontriniClient"))
                            g.mCaricoRettifica = N(dr("CaricoRettifica")) : g.mScaricoRettifica = N(dr("ScaricoRettifica"))
                            g.mGiacenzaTotale = N(dr("GiacenzaTotale"))
                            If dr("DataAggTotaleGiacenza") IsNot DBNull.Value Then g.mDataAggTotaleGiacenza = CDate(dr("DataAggTotaleGiacenza"))
                            lst.Add(g)
                        End While
                    End Using
                    tr.Commit()
                End Using
            End Using
            Return lst.ToArray
        End Function

        Private Shared Function N(ByVal v As Object) As Decimal
            If v Is DBNull.Value Then Return 0
            Return CDec(v)
        End Function

    End Class

End Namespace
