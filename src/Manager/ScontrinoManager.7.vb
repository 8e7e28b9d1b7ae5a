Imports System.Data.SqlClient
Imports System.Data.Common
Imports DorvoRio.Utils.Adapters
Imports DorvoRio.fendalia.common
Imports DorvoRio.Utils
Imports DorvoRio.StrutturaNegozio
Imports DorvoRio.ModuloContabile

Namespace Manager
Partial Public Class ScontrinoManager


    Partial Public Class ScontoApplicabile
        Public Sub ApplicaSconti(ByRef listaRighe As List(Of RigheDaScontare))
            Dim conn As DbConnection = SQLDatabase.getDefaultOpenConnection
            Dim cmd As DbCommand
            Dim cmdCrea As DbCommand
            Dim SQLStr As String
            Dim riga As RigheDaScontare

            cmd = MyCastDB.NuovoCommand("INSERT INTO #tmpScontrino Values (@IDArticolo, @Qta)", conn)
            cmd.Parameters.Add(New SqlParameter("@IDArticolo", SqlDbType.NVarChar, 50))
            cmd.Parameters.Add(New SqlParameter("@Qta", SqlDbType.Int))

            SQLStr = ("CREATE TABLE #tmpScontrino( idArticolo int,  Qta int)")
            cmdCrea = MyCastDB.NuovoCommand(SQLStr, conn)
            cmdCrea.Connection = conn
            cmdCrea.ExecuteNonQuery()


            For Each riga In listaRighe
                cmd.Parameters("@IDArticolo").Value = riga.idArticolo
                cmd.Parameters("@Qta").Value = riga.intQta
            Next


        End Sub
        Public Class RigheDaScontare
            Public idArticolo As String
            Public intQta As Integer
            Public decPrezzo As Decimal
            Public decSconto As Decimal
            Public decDeduzione As Decimal
        End Class
    End Class

    Public Enum OrigineNumeroFiscale
        CASSA = 0
        PC = 1
        CSV = 2
    End Enum

    Public Enum TipoVendita
        VEN = 0
        RES = 1
        OMG = 2
        SCA = 3
    End Enum

    Public Shared Function TipoVendita2String(ByVal tipo As TipoVendita) As String
        Return tipo.ToString
    End Function

    ''' <summary>TipoVendita dal suo nome (VEN, RES, OMG, SCA); un valore vuoto o nullo è una vendita.</summary>
    Public Shared Function String2TipoVendita(ByVal valore As Object) As TipoVendita
        If valore Is Nothing OrElse valore Is DBNull.Value OrElse valore.ToString.Trim = "" Then Return TipoVendita.VEN
        Return CType([Enum].Parse(GetType(TipoVendita), valore.ToString.Trim, True), TipoVendita)
    End Function

#Region "Eventi"
#End Region
End Class

End Namespace
