Imports System.Data.Common
Imports DorvoRio.fendalia.common

''' <summary>
''' Minimum stock: the articles of a store whose stock is below the reorder threshold of the
''' settings (SogliaReportRiordino), with the quantity that brings them back to it.
''' </summary>
Public Class ScortaManager

    ''' <summary>
    ''' A read-only row of the minimum-stock list: every value is fixed in the constructor and no
    ''' member changes it afterwards.
    ''' </summary>
    Public Class Scorta
        Private mArticolo, mDescrizione, mUM As String
        Private mGiacenza, mScortaMinima As Decimal

        Public Sub New(ByVal Articolo As String, ByVal Descrizione As String, ByVal UM As String, ByVal Giacenza As Decimal, ByVal ScortaMinima As Decimal)
            mArticolo = Articolo : mDescrizione = Descrizione : mUM = UM : mGiacenza = Giacenza : mScortaMinima = ScortaMinima
        End Sub

        Public ReadOnly Property Articolo() As String
            Get
                Return mArticolo
            End Get
        End Property

        Public ReadOnly Property Descrizione() As String
            Get
                Return mDescrizione
            End Get
        End Property

        Public ReadOnly Property UM() As String
            Get
                Return mUM
            End Get
        End Property

        Public ReadOnly Property Giacenza() As Decimal
            Get
                Return mGiacenza
            End Get
        End Property

        Public ReadOnly Property ScortaMinima() As Decimal
            Get
                Return mScortaMinima
            End Get
        End Property

        ''' <summary>
        ''' What is missing up to the threshold, rounded up to whole pieces.
        ''' </summary>
        Public ReadOnly Property Ordinare() As Integer
            Get
                ' Example: threshold 10 and stock 7.5 give Ceiling(2.5) = 3. Rows from
                ' CaricaScorteMinime always have stock below the threshold, so there the result is
                ' at least 1; a Scorta built with stock 12 would give -2.
                Return CInt(Math.Ceiling(mScortaMinima - mGiacenza))
            End Get
        End Property
    End Class

    Public Function CaricaScorteMinime(ByVal IDNegozio As String) As List(Of Scorta)
        Dim lista As New List(Of Scorta)
        ' The threshold is read once, so the SQL filter and the ScortaMinima of every row use the
        ' same value.
        Dim soglia As Decimal = Manager.CFGManager.SogliaReportRiordino
        Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
            ' The test is strictly less-than, so an article whose stock equals the threshold is
            ' not listed; the inner join also leaves out articles with no Giacenza row for the
            ' store.
            Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT Articolo.IDArticolo, Articolo.Descrizione, Articolo.UM, Giacenza.GiacenzaTotale FROM Giacenza INNER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " &
                                                        "WHERE Giacenza.IDNegozio = @IDNegozio AND Giacenza.GiacenzaTotale < @Soglia ORDER BY Articolo.IDArticolo", cnn)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Soglia", MyCastDB.tipiDati.Decimale))
            cmd.Parameters("@IDNegozio").Value = IDNegozio
            cmd.Parameters("@Soglia").Value = soglia
            Using dr As DbDataReader = cmd.ExecuteReader
                While dr.Read
                    ' Descrizione and UM pass through DBNull2STR, so null text columns are
                    ' converted there rather than by ToString; the stock goes straight to Decimal.
                    lista.Add(New Scorta(dr("IDArticolo").ToString, Functions.DBNull2STR(dr("Descrizione")), Functions.DBNull2STR(dr("UM")), CDec(dr("GiacenzaTotale")), soglia))
                End While
            End Using
        End Using
        ' Empty when no article of the store is below the threshold.
        Return lista
    End Function

End Class
