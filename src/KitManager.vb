''' <summary>
''' Stores, looks up and clears the rows of the KitArticolo table, which ties a kit and its barcode
''' to article IDs with quantity, discount, deduction and an optional price. The constructor builds
''' every SQL command once into fields, and each public method then borrows the matching command,
''' gives it a new open connection, fills its parameters and runs it. getArticoli reads back by
''' barcode what AddKitArticolo wrote, mapping a NULL price to a different ArticoloSelezionato
''' constructor. AddKitArticolo works as an upsert keyed on the kit and article ID pair.
''' </summary>
Public Class KitManager
    Private strChiave_Log As String = "KitManager"

    ''' <summary>
    ''' These commands are shared by every call on the instance, and parameter values persist
    ''' between calls, so each method reassigns all the parameters it uses before executing.
    ''' </summary>
    Private comCercaIdArticoli As Common.DbCommand
    Private comAggiornaKitArticolo As Common.DbCommand
    Private comInserisciKitArticolo As Common.DbCommand
    Private comEsisteKitArticolo As Common.DbCommand
    Private comEliminaTuttiIKit As Common.DbCommand

    ''' <summary>
    ''' All commands must exist before any public method runs, because the methods only set a
    ''' connection and values on them.
    ''' </summary>
    Public Sub New()
        init()
    End Sub


    ''' <summary>
    ''' Removes every row of KitArticolo regardless of kit or barcode.
    ''' </summary>
    Public Sub EliminaTuttiIKit()
        Dim articoloSelezionatoDaCarrello As List(Of SelectTaglieColori.ArticoloSelezionato) = New List(Of SelectTaglieColori.ArticoloSelezionato)
        ' A new connection is opened per call and disposed when the Using block ends.
        Using conn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()
            comEliminaTuttiIKit.Connection = conn
            comEliminaTuttiIKit.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Parameter names given here must match the names the other methods use to set values, since
    ''' parameters are looked up by name there.
    ''' </summary>
    Private Sub init()
        Dim strSQL As String

        strSQL = " SELECT IDArticolo,Qta,Prezzo FROM KitArticolo WHERE Barcode = @Barcode"
        comCercaIdArticoli = MyCastDB.NuovoCommand(strSQL)
        comCercaIdArticoli.Parameters.Add(MyCastDB.NuovoParametro("@Barcode", MyCastDB.tipiDati.Testo, 50))

        strSQL = "INSERT INTO [dbo].[KitArticolo] ([Kit],[Barcode],[IDArticolo],[Qta],[Sconto],[Deduzione],[DataIns],[UserIns],[Prezzo]) VALUES (@Kit, @Barcode,@IDArticolo, @Qta, @Sconto,@Deduzione, @DataIns, @UserIns, @Prezzo)"
        comInserisciKitArticolo = MyCastDB.NuovoCommand(strSQL)
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Kit", MyCastDB.tipiDati.Testo, 50))
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Barcode", MyCastDB.tipiDati.Testo, 50))
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Qta", MyCastDB.tipiDati.Decimale, 50))
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Sconto", MyCastDB.tipiDati.Decimale, 50))
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Deduzione", MyCastDB.tipiDati.Decimale, 50))
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
        comInserisciKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))

        ' The row is matched on Kit and IDArticolo, so an existing pair can be moved to a new
        ' barcode; DataIns and UserIns are left untouched.
        strSQL = "UPDATE [dbo].[KitArticolo] SET [Barcode]=@Barcode,[Qta]=@Qta ,[Sconto]=@Sconto, [Deduzione]=@Deduzione, [DataMod]=@DataMod,[UserMod]=@UserMod, [Prezzo]=@Prezzo WHERE [Kit]=@Kit AND IDArticolo=@IDArticolo"
        comAggiornaKitArticolo = MyCastDB.NuovoCommand(strSQL)
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Barcode", MyCastDB.tipiDati.Testo, 50))
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Qta", MyCastDB.tipiDati.Decimale, 50))
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Sconto", MyCastDB.tipiDati.Decimale, 50))
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Deduzione", MyCastDB.tipiDati.Decimale, 50))
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Kit", MyCastDB.tipiDati.Testo, 50))
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
        comAggiornaKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))

        ' Returns the number of rows for the pair; AddKitArticolo treats 0 as absent and anything
        ' else as present.
        strSQL = "SELECT Count(1) FROM [dbo].[KitArticolo] WHERE [Kit]=@Kit AND IDArticolo=@IDArticolo"
        comEsisteKitArticolo = MyCastDB.NuovoCommand(strSQL)
        comEsisteKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Kit", MyCastDB.tipiDati.Testo, 50))
        comEsisteKitArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))

        ' No WHERE clause, so the whole table is emptied.
        comEliminaTuttiIKit = MyCastDB.NuovoCommand("DELETE FROM KitArticolo")


    End Sub


    ''' <summary>
    ''' Returns one entry per row whose barcode matches, in reader order, or an empty list when
    ''' nothing matches.
    ''' </summary>
    Public Function getArticoli(ByVal strBarcode As String) As List(Of SelectTaglieColori.ArticoloSelezionato)
        Dim articoloSelezionatoDaCarrello As List(Of SelectTaglieColori.ArticoloSelezionato) = New List(Of SelectTaglieColori.ArticoloSelezionato)
        Using conn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()
            comCercaIdArticoli.Connection = conn
            comCercaIdArticoli.Parameters("@Barcode").Value = strBarcode
            Dim dr As Common.DbDataReader = comCercaIdArticoli.ExecuteReader()
            Do While dr.Read
                ' A NULL price uses the two-argument constructor. For example, a row with Qta 2
                ' and Prezzo NULL yields ArticoloSelezionato(id, 2), while Prezzo 9.90 yields
                ' ArticoloSelezionato(id, 2, 9.90).
                If dr("Prezzo") Is DBNull.Value Then
                    ' CDec on a NULL Qta would throw, so every row is expected to have a quantity.
                    articoloSelezionatoDaCarrello.Add(New SelectTaglieColori.ArticoloSelezionato(CStr(dr.Item("IdArticolo")), CDec(dr.Item("Qta"))))
                Else
                    articoloSelezionatoDaCarrello.Add(New SelectTaglieColori.ArticoloSelezionato(CStr(dr.Item("IdArticolo")), CDec(dr.Item("Qta")), CDec(dr.Item("Prezzo"))))
                End If
            Loop

        End Using

        Return articoloSelezionatoDaCarrello
    End Function


    ''' <summary>
    ''' Inserts the kit and article pair when it is absent, otherwise overwrites its barcode,
    ''' amounts and price. The existence check and the write run on the same connection, with no
    ''' transaction shown around them.
    ''' </summary>
    Public Sub AddKitArticolo(ByVal strKit As String, ByVal strBarcode As String, ByVal strIDArticolo As String, ByVal Qta As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal Prezzo As Nullable(Of Decimal))

        Using conn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()

            comEsisteKitArticolo.Connection = conn
            comEsisteKitArticolo.Parameters("@Kit").Value = strKit
            comEsisteKitArticolo.Parameters("@IDArticolo").Value = strIDArticolo

            ' Example: a first call for kit K1 and article A5 counts 0 and inserts; a second call
            ' with the same pair counts 1 and updates.
            If CInt(comEsisteKitArticolo.ExecuteScalar()) = 0 Then
                ' inserimento

                comInserisciKitArticolo.Connection = conn
                comInserisciKitArticolo.Parameters("@Kit").Value = strKit
                comInserisciKitArticolo.Parameters("@Barcode").Value = strBarcode
                comInserisciKitArticolo.Parameters("@IDArticolo").Value = strIDArticolo
                comInserisciKitArticolo.Parameters("@Qta").Value = Qta
                comInserisciKitArticolo.Parameters("@Sconto").Value = Sconto
                comInserisciKitArticolo.Parameters("@Deduzione").Value = Deduzione

                ' A missing price is written as a database NULL, which is what sends getArticoli
                ' down its two-argument branch.
                If Prezzo.HasValue Then
                    comInserisciKitArticolo.Parameters("@Prezzo").Value = Prezzo.Value
                Else
                    comInserisciKitArticolo.Parameters("@Prezzo").Value = DBNull.Value
                End If

                ' The insert timestamp is the local time, and the user is the current user's Nome.
                comInserisciKitArticolo.Parameters("@DataIns").Value = Date.Now
                comInserisciKitArticolo.Parameters("@UserIns").Value = fendalia.common.CurrentUser.GetInstance().Nome

                comInserisciKitArticolo.ExecuteNonQuery()
            Else
                ' update
                comAggiornaKitArticolo.Connection = conn

                ' The update path sets only the modification stamp, so the original insert stamp
                ' is preserved.
                comAggiornaKitArticolo.Parameters("@Kit").Value = strKit
                comAggiornaKitArticolo.Parameters("@Barcode").Value = strBarcode
                comAggiornaKitArticolo.Parameters("@IDArticolo").Value = strIDArticolo
                comAggiornaKitArticolo.Parameters("@Qta").Value = Qta
                comAggiornaKitArticolo.Parameters("@Sconto").Value = Sconto
                comAggiornaKitArticolo.Parameters("@Deduzione").Value = Deduzione
                ' The same NULL mapping as on insert applies, so an update can also clear a stored
                ' price.
                If Prezzo.HasValue Then
                    comAggiornaKitArticolo.Parameters("@Prezzo").Value = Prezzo.Value

                Else
                    comAggiornaKitArticolo.Parameters("@Prezzo").Value = DBNull.Value
                End If


                comAggiornaKitArticolo.Parameters("@DataMod").Value = Date.Now
                comAggiornaKitArticolo.Parameters("@UserMod").Value = fendalia.common.CurrentUser.GetInstance().Nome

                comAggiornaKitArticolo.ExecuteNonQuery()

            End If

        End Using

    End Sub
End Class
