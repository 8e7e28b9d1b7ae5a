Imports DorvoRio.fendalia.common
Imports System.Data.Common

Namespace Manager

    ''' <summary>
    ''' Aliquote IVA della tabella tblIva e reparti IVA della cassa fiscale (sezione Reparti di
    ''' Generale.xml).
    ''' </summary>
    Public Class IvaManager

        ''' <summary>
        ''' Source name passed to MyLog.SystemError when saving an aliquota fails.
        ''' </summary>
        Private Const strChiave_log As String = "IvaManager"

        ''' <summary>
        ''' Read-only copy of one tblIva row. leggiIva fills it from the database, and setIva writes
        ''' it back through aggiungiParametriIva. Its values can't be changed after construction, so
        ''' editing an aliquota means building a new Iva with the same codice.
        ''' </summary>
        Public Class Iva
            Private mCodice As String
            Private mDescrizione As String
            Private mPercentuale As Decimal
            ''' <summary>
            ''' Taken from tblIva.prc_indetraibile, with 0 when that column is NULL.
            ''' </summary>
            Private mIndetraibile As Decimal
            ''' <summary>
            ''' Stored in tblIva as the integer flag flg_iva_esente (1 or 0). A NULL flag is read as
            ''' False.
            ''' </summary>
            Private mEsenzione As Boolean
            Private mPlafond As Boolean

            Public Sub New(ByVal codice As String, ByVal descrizione As String, ByVal percentuale As Decimal, _
                           ByVal indetraibile As Decimal, ByVal esenzione As Boolean, ByVal plafond As Boolean)
                mCodice = codice
                mDescrizione = descrizione
                mPercentuale = percentuale
                mIndetraibile = indetraibile
                mEsenzione = esenzione
                mPlafond = plafond
            End Sub

            Public ReadOnly Property codice() As String
                Get
                    Return mCodice
                End Get
            End Property

            Public ReadOnly Property descrizione() As String
                Get
                    Return mDescrizione
                End Get
            End Property

            Public ReadOnly Property percentuale() As Decimal
                Get
                    Return mPercentuale
                End Get
            End Property

            Public ReadOnly Property indetraibile() As Decimal
                Get
                    Return mIndetraibile
                End Get
            End Property

            Public ReadOnly Property esenzione() As Boolean
                Get
                    Return mEsenzione
                End Get
            End Property

            Public ReadOnly Property plafond() As Boolean
                Get
                    Return mPlafond
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Legge un codice IVA; Nothing se il codice è vuoto o non esiste in tblIva.
        ''' </summary>
        Friend Shared Function leggiIva(ByVal codice As String) As Iva
            ' A Nothing, empty or blank code returns Nothing without opening a connection.
            ' Negozio.IVA relies on this for stores that have no code.
            If codice Is Nothing OrElse codice.Trim = "" Then Return Nothing
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT cod_iva, des_iva, prc_iva, prc_indetraibile, flg_iva_esente, flg_plafond FROM tblIva WHERE cod_iva = @cod_iva", conn)
                comm.Parameters.Add(MyCastDB.NuovoParametro("@cod_iva", tipiDati.Testo, 50))
                comm.Parameters("@cod_iva").Value = codice
                Using dr As DbDataReader = comm.ExecuteReader
                    ' Only the first row is read, so a duplicated cod_iva yields whichever row
                    ' comes first. The IsDBNull indexes 1 to 5 follow the column order of the
                    ' SELECT. NULL columns become "", 0 or False, so only a missing row gives
                    ' Nothing.
                    If dr.Read Then
                        Return New Iva(dr("cod_iva").ToString, If(dr.IsDBNull(1), "", dr("des_iva").ToString), _
                                       If(dr.IsDBNull(2), 0D, CDec(dr("prc_iva"))), If(dr.IsDBNull(3), 0D, CDec(dr("prc_indetraibile"))), _
                                       If(dr.IsDBNull(4), False, CBool(dr("flg_iva_esente"))), If(dr.IsDBNull(5), False, CBool(dr("flg_plafond"))))
                    End If
                End Using
            End Using
            ' Reached when no row has this code. The Return inside the reader block leaves the
            ' method earlier for a found code.
            Return Nothing
        End Function

        ''' <summary>
        ''' Inserisce l'aliquota o, se il codice esiste già, ne aggiorna i valori.
        ''' </summary>
        Public Sub setIva(ByVal aliquota As Iva)
            ' Works as an upsert. The UPDATE runs first, and an affected count of 0 means the code
            ' is not in tblIva yet, so the same command is rerun as an INSERT. Both statements run
            ' inside the scope, so a failure leaves neither change.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE tblIva SET des_iva = @des_iva, prc_iva = @prc_iva, prc_indetraibile = @prc_indetraibile, flg_iva_esente = @flg_iva_esente, flg_plafond = @flg_plafond, UserMod = @User, DataMod = @Data WHERE cod_iva = @cod_iva", conn)
                        aggiungiParametriIva(comm, aliquota)
                        If comm.ExecuteNonQuery() = 0 Then
                            ' Reuses every parameter already bound. @User and @Data fill UserIns
                            ' and DataIns here, but UserMod and DataMod on the update path.
                            comm.CommandText = "INSERT INTO tblIva (cod_iva, des_iva, prc_iva, prc_indetraibile, flg_iva_esente, flg_plafond, UserIns, DataIns) VALUES (@cod_iva, @des_iva, @prc_iva, @prc_indetraibile, @flg_iva_esente, @flg_plafond, @User, @Data)"
                            comm.ExecuteNonQuery()
                        End If
                    End Using
                    scope.Complete()
                Catch ex As Exception
                    ' scope.Complete is skipped on this path, so the transaction rolls back. The
                    ' caller gets a new exception wrapping the original.
                    MyLog.SystemError(strChiave_log, "Errore nel salvataggio dell'aliquota iva " & aliquota.codice, ex)
                    Throw New Exception("Errore nel salvataggio dell'aliquota iva " & aliquota.codice, ex)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Binds the parameters once, by name, so both the UPDATE text and the INSERT text of
        ''' setIva can use them. The two Boolean flags are written as integers 1 and 0, matching how
        ''' leggiIva reads them with CBool.
        ''' </summary>
        Private Shared Sub aggiungiParametriIva(ByVal comm As DbCommand, ByVal aliquota As Iva)
            comm.Parameters.Add(MyCastDB.NuovoParametro("@des_iva", tipiDati.Testo, 50))
            comm.Parameters.Add(MyCastDB.NuovoParametro("@prc_iva", tipiDati.Decimale))
            comm.Parameters.Add(MyCastDB.NuovoParametro("@prc_indetraibile", tipiDati.Decimale))
            comm.Parameters.Add(MyCastDB.NuovoParametro("@flg_iva_esente", tipiDati.Intero))
            comm.Parameters.Add(MyCastDB.NuovoParametro("@flg_plafond", tipiDati.Intero))
            comm.Parameters.Add(MyCastDB.NuovoParametro("@User", tipiDati.Testo, 50))
            comm.Parameters.Add(MyCastDB.NuovoParametro("@Data", tipiDati.Data))
            comm.Parameters.Add(MyCastDB.NuovoParametro("@cod_iva", tipiDati.Testo, 50))
            comm.Parameters("@des_iva").Value = aliquota.descrizione
            comm.Parameters("@prc_iva").Value = aliquota.percentuale
            comm.Parameters("@prc_indetraibile").Value = aliquota.indetraibile
            comm.Parameters("@flg_iva_esente").Value = If(aliquota.esenzione, 1, 0)
            comm.Parameters("@flg_plafond").Value = If(aliquota.plafond, 1, 0)
            comm.Parameters("@User").Value = CurrentUser.GetInstance().Nome
            comm.Parameters("@Data").Value = Now
            comm.Parameters("@cod_iva").Value = aliquota.codice
        End Sub

        ''' <summary>
        ''' Returns every code in tblIva, sorted by cod_iva. An empty table gives an empty list, not
        ''' Nothing.
        ''' </summary>
        Public Shared Function getCodiciIva() As List(Of String)
            Dim codici As New List(Of String)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT cod_iva FROM tblIva ORDER BY cod_iva", conn)
                Using dr As DbDataReader = comm.ExecuteReader
                    While dr.Read
                        codici.Add(dr("cod_iva").ToString)
                    End While
                End Using
            End Using
            Return codici
        End Function

        ''' <summary>
        ''' One parameterised DELETE is reused for each code in the list, all in one transaction. A
        ''' code that isn't present deletes nothing, and an empty list changes nothing. No usage
        ''' check is made here; utilizzata is the separate test for that.
        ''' </summary>
        Public Shared Sub cancellaIva(ByVal codici As List(Of String))
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("DELETE FROM tblIva WHERE cod_iva = @cod_iva", conn)
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@cod_iva", tipiDati.Testo, 50))
                    For Each codice As String In codici
                        comm.Parameters("@cod_iva").Value = codice
                        comm.ExecuteNonQuery()
                    Next
                End Using
                scope.Complete()
            End Using
        End Sub

        ''' <summary>
        ''' Crea, se manca, il codice IVA usato per gli omaggi: aliquota 0, esente.
        ''' </summary>
        Public Sub creaIVAOmaggio(ByVal codice As String)
            ' A blank or missing code is ignored, matching the guard in leggiIva.
            If codice Is Nothing OrElse codice.Trim = "" Then Exit Sub
            ' Creates the code only when it is absent. An existing code keeps its stored values:
            ' if it already exists with a 22 percent rate, it is left at 22 and not reset to 0 and
            ' exempt.
            If leggiIva(codice) Is Nothing Then
                setIva(New Iva(codice, "Omaggi", 0, 0, True, False))
            End If
        End Sub

        ''' <summary>
        ''' Scrive il reparto della cassa per il codice IVA nella sezione Reparti di Generale.xml.
        ''' </summary>
        Public Shared Sub impostaRepartoIvaXml(ByVal codice As String, ByVal percentuale As Decimal)
            ' The file path is built from the program's startup folder. Each code becomes a node
            ' in the Reparti section.
            Dim cfg As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Generale.xml")
            ' InvariantCulture keeps the decimal point fixed. Under an Italian culture, 22.5 would
            ' otherwise be written as "22,5".
            cfg.SetNodeValue("Reparti", codice, percentuale.ToString(Globalization.CultureInfo.InvariantCulture))
            cfg = Nothing
        End Sub

        ''' <summary>
        ''' True se il codice è usato da articoli, clienti, negozi, scontrini o fatture.
        ''' </summary>
        Public Shared Function utilizzata(ByVal codice As String) As Boolean
            ' Adds the five COUNT(*) results in one scalar. For example, 0 articoli, 2 clienti and
            ' 0 elsewhere sum to 2, so the code counts as used. Only a total of 0 returns False.
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT (SELECT COUNT(*) FROM Articolo WHERE Iva = @cod_iva) + (SELECT COUNT(*) FROM Cliente WHERE Iva = @cod_iva) + " & _
                                                              "(SELECT COUNT(*) FROM Negozio WHERE Iva = @cod_iva) + (SELECT COUNT(*) FROM ScontrinoD WHERE Iva = @cod_iva) + " & _
                                                              "(SELECT COUNT(*) FROM FatturaD WHERE Iva = @cod_iva)", conn)
                comm.Parameters.Add(MyCastDB.NuovoParametro("@cod_iva", tipiDati.Testo, 50))
                comm.Parameters("@cod_iva").Value = codice
                Return CInt(comm.ExecuteScalar()) > 0
            End Using
        End Function

    End Class

End Namespace
