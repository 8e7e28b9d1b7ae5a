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
        ''' <summary>
        ''' Builds a session temp table of article codes and quantities from listaRighe. Of each row
        ''' only idArticolo and intQta are read; the price, discount and deduction fields are not
        ''' used here.
        ''' </summary>
        Public Sub ApplicaSconti(ByRef listaRighe As List(Of RigheDaScontare))
            Dim conn As DbConnection = SQLDatabase.getDefaultOpenConnection
            Dim cmd As DbCommand
            Dim cmdCrea As DbCommand
            Dim SQLStr As String
            Dim riga As RigheDaScontare

            ' Prepared once with typed parameters so the loop below only swaps values. The table
            ' it names must exist on conn when the command runs, not when it is built.
            cmd = MyCastDB.NuovoCommand("INSERT INTO #tmpScontrino Values (@IDArticolo, @Qta)", conn)
            cmd.Parameters.Add(New SqlParameter("@IDArticolo", SqlDbType.NVarChar, 50))
            cmd.Parameters.Add(New SqlParameter("@Qta", SqlDbType.Int))

            ' The # prefix makes a SQL Server local temporary table, visible only to the session
            ' of conn, so every command using it must run on that same connection. If the table
            ' already exists in that session, the CREATE fails.
            SQLStr = ("CREATE TABLE #tmpScontrino( idArticolo int,  Qta int)")
            cmdCrea = MyCastDB.NuovoCommand(SQLStr, conn)
            cmdCrea.Connection = conn
            cmdCrea.ExecuteNonQuery()


            For Each riga In listaRighe
                cmd.Parameters("@IDArticolo").Value = riga.idArticolo
                cmd.Parameters("@Qta").Value = riga.intQta
            Next


        End Sub
        ''' <summary>
        ''' One line to discount, keyed by the article code held as text.
        ''' </summary>
        Public Class RigheDaScontare
            Public idArticolo As String
            Public intQta As Integer
            Public decPrezzo As Decimal
            Public decSconto As Decimal
            Public decDeduzione As Decimal
        End Class
    End Class

    ''' <summary>
    ''' Explicit values keep each member's number fixed if members are reordered or new ones
    ''' inserted.
    ''' </summary>
    Public Enum OrigineNumeroFiscale
        CASSA = 0
        PC = 1
        CSV = 2
    End Enum

    ''' <summary>
    ''' The member names are the text that TipoVendita2String writes and String2TipoVendita reads
    ''' back, so renaming a member changes what is stored or parsed.
    ''' </summary>
    Public Enum TipoVendita
        VEN = 0
        RES = 1
        OMG = 2
        SCA = 3
    End Enum

    ''' <summary>
    ''' Enum ToString gives the member name, so RES becomes "RES". A number with no member, such as
    ''' 7, comes out as "7".
    ''' </summary>
    Public Shared Function TipoVendita2String(ByVal tipo As TipoVendita) As String
        Return tipo.ToString
    End Function

    ''' <summary>TipoVendita dal suo nome (VEN, RES, OMG, SCA); un valore vuoto o nullo è una vendita.</summary>
    Public Shared Function String2TipoVendita(ByVal valore As Object) As TipoVendita
        ' Whitespace-only text counts as empty too. Accepting DBNull.Value lets a database field
        ' be passed in directly.
        If valore Is Nothing OrElse valore Is DBNull.Value OrElse valore.ToString.Trim = "" Then Return TipoVendita.VEN
        ' Parsing ignores case after trimming, so " res " gives RES. An unknown name throws. A
        ' numeric string also parses, so "2" gives OMG.
        Return CType([Enum].Parse(GetType(TipoVendita), valore.ToString.Trim, True), TipoVendita)
    End Function

    ''' <summary>
    ''' Articolo scelto per un reso da uno scontrino precedente: i dati della riga venduta e quelli
    ''' fiscali dello scontrino d'origine (data, numero, chiusura, cassa, negozio, matricola RT).
    ''' Deduzione è la differenza fra prezzo d'anagrafica e prezzo effettivamente incassato.
    ''' </summary>
    Public Class ArticoloReso
        Public ReadOnly IDArticolo As String
        Public ReadOnly Barcode As String
        Public ReadOnly Articolo As String
        Public ReadOnly Taglia As String
        Public ReadOnly Colore As String
        Public ReadOnly Descrizione As String
        Public ReadOnly Marchio As String
        Public ReadOnly Prezzo As Decimal
        Public ReadOnly Sconto As Decimal
        Public ReadOnly DeduzioneRiga As Decimal
        Public ReadOnly Quantita As Long
        Public ReadOnly Importo As Decimal
        Public ReadOnly Categoria As Long
        Public ReadOnly Peso As Decimal
        Public ReadOnly AnnoAn As String
        Public ReadOnly StagioneAn As String
        Public ReadOnly DataScReso As String
        Public ReadOnly NumScReso As String
        Public ReadOnly ChiusuraScReso As String
        Public ReadOnly CassaScReso As String
        Public ReadOnly NegozioScReso As String
        Public ReadOnly MatricolaScReso As String
        Public ReadOnly Deduzione As Decimal
        Public ReadOnly PrezzoAnagrafica As Decimal

        ''' <summary>
        ''' Takes every field positionally in declaration order. Many neighbouring parameters share
        ''' a type, such as Prezzo, Sconto and DeduzioneRiga, which are all Decimal, so swapped
        ''' arguments compile without error.
        ''' </summary>
        Public Sub New(ByVal IDArticolo As String, ByVal Barcode As String, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Descrizione As String, ByVal Marchio As String, ByVal Prezzo As Decimal, ByVal Sconto As Decimal, ByVal DeduzioneRiga As Decimal, ByVal Quantita As Long, ByVal Importo As Decimal, ByVal Categoria As Long, ByVal Peso As Decimal, ByVal AnnoAn As String, ByVal StagioneAn As String, ByVal DataScReso As String, ByVal NumScReso As String, ByVal ChiusuraScReso As String, ByVal CassaScReso As String, ByVal NegozioScReso As String, ByVal MatricolaScReso As String, ByVal Deduzione As Decimal, ByVal PrezzoAnagrafica As Decimal)
            ' Me. is needed because each parameter has the same name as its field. Without it, the
            ' assignment would write the parameter back to itself.
            Me.IDArticolo = IDArticolo : Me.Barcode = Barcode : Me.Articolo = Articolo : Me.Taglia = Taglia : Me.Colore = Colore
            Me.Descrizione = Descrizione : Me.Marchio = Marchio : Me.Prezzo = Prezzo : Me.Sconto = Sconto : Me.DeduzioneRiga = DeduzioneRiga
            Me.Quantita = Quantita : Me.Importo = Importo : Me.Categoria = Categoria : Me.Peso = Peso : Me.AnnoAn = AnnoAn
            Me.StagioneAn = StagioneAn : Me.DataScReso = DataScReso : Me.NumScReso = NumScReso : Me.ChiusuraScReso = ChiusuraScReso
            Me.CassaScReso = CassaScReso : Me.NegozioScReso = NegozioScReso : Me.MatricolaScReso = MatricolaScReso
            ' Nothing is derived here. Deduzione is stored as given and is not checked against
            ' PrezzoAnagrafica or Importo.
            Me.Deduzione = Deduzione : Me.PrezzoAnagrafica = PrezzoAnagrafica
        End Sub
    End Class

#Region "Eventi"
#End Region
End Class

End Namespace
