Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Transactions
Imports DorvoRio.DSArticoliTableAdapters
Imports Xunit

' The article price editor saves the five price bands through ArticoloTableAdapter.UpdatePrezzi, inside a
' TransactionScope as the program does, and lists articles through Fill; both against the SQL Server
' replacement that the test run starts.
Public Class ArticoloTableAdapterTests

    Private Shared Function Scalar(sql As String) As Object
        Using c As New SqlConnection(ConfigurationManager.ConnectionStrings("DorvoRio.My.MySettings.cnnDbNegozi").ConnectionString)
            c.Open()
            Return New SqlCommand(sql, c).ExecuteScalar()
        End Using
    End Function

    Public Sub New()
        ' the columns the adapter uses, where the schema script hasn't made the table
        Scalar("IF OBJECT_ID('Articolo') IS NULL CREATE TABLE Articolo (IDArticolo nvarchar(50) NOT NULL PRIMARY KEY, " &
               "Articolo nvarchar(50) NOT NULL, Descrizione nvarchar(100) NOT NULL, Gruppo nvarchar(10) NOT NULL, Famiglia nvarchar(10) NOT NULL, " &
               "Continuativo nvarchar(5) NULL, Fascia nvarchar(5) NOT NULL, Reparto nvarchar(5) NOT NULL, Costo decimal(18,4) NOT NULL, " &
               "Prezzo decimal(18,4) NOT NULL, Prezzo1 decimal(18,4) NOT NULL, Prezzo2 decimal(18,4) NOT NULL, Prezzo3 decimal(18,4) NOT NULL, " &
               "Prezzo4 decimal(18,4) NOT NULL, Prezzo5 decimal(18,4) NOT NULL, Anno nvarchar(5) NOT NULL, Stagione nvarchar(5) NOT NULL, " &
               "Marchio nvarchar(5) NOT NULL, Taglia nvarchar(5) NOT NULL, Colore nvarchar(5) NOT NULL, UserMod nvarchar(50) NULL, DataMod datetime NULL)")
        Scalar("DELETE FROM Articolo WHERE IDArticolo = 'TST-1'; " &
               "INSERT INTO Articolo (IDArticolo, Articolo, Descrizione, Gruppo, Famiglia, Continuativo, Fascia, Reparto, Costo, Prezzo, " &
               "Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, Anno, Stagione, Marchio, Taglia, Colore, UserMod, DataMod) VALUES " &
               "('TST-1', 'TST', 'Giacca', 'G1', 'F1', 'y  ', 'A', 'R1', 40, 100, 100, 90, 80, -0.3, 60, '2024', 'P', 'M1', '48', 'NE', 'init', '20240105')")
    End Sub

    <Fact>
    Public Sub UpdatePrezzi_saves_changed_bands_and_leaves_unchanged_rows_alone()
        Dim adapter As New ArticoloTableAdapter()
        Using scope As New TransactionScope(TransactionScopeOption.Required)
            adapter.UpdatePrezzi(95D, 85D, 75D, -0.2D, 55D, "test", New DateTime(2024, 3, 1, 10, 30, 0), "TST-1")
            scope.Complete()
        End Using
        Dim table As New DorvoRio.DSArticoli.ArticoloDataTable()
        adapter.Fill(table)
        Dim row = table.FindByIDArticolo("TST-1")
        Assert.Equal({95D, 85D, 75D, -0.2D, 55D}, {row.Prezzo1, row.Prezzo2, row.Prezzo3, row.Prezzo4, row.Prezzo5})
        ' a negative band is a discount: Fill gives it as a percentage; Continuativo is read without case or blanks
        Assert.Equal(-20D, row.PrezzoFascia4)
        Assert.Equal("Y", row.Continuativo)

        ' the same prices again: the row is not touched, its last change stays
        adapter.UpdatePrezzi(95D, 85D, 75D, -0.2D, 55D, "other", New DateTime(2025, 1, 1), "TST-1")
        Assert.Equal("test", Scalar("SELECT UserMod FROM Articolo WHERE IDArticolo = 'TST-1'"))
        Assert.Equal(New DateTime(2024, 3, 1, 10, 30, 0), Scalar("SELECT DataMod FROM Articolo WHERE IDArticolo = 'TST-1'"))
    End Sub

End Class
