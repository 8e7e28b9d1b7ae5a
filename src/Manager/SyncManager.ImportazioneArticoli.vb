' Imports tables received during synchronisation into local data: seasons, DesVar entries, shop
' brands, articles, VAT codes, receipts, promos, tirelle, transfers and stock. The row-by-row
' importers hand each row to a domain manager and raise OperazioneInCorso with the running count
' and the row total, then raise OperazioneCompletata from Finally, so it fires even after a
' failure. Every importer rewraps errors in an Exception whose message names the data kind.
' Receipt, tirella and transfer tables are passed whole to managers built with myLstOfThread and
' held in the class fields SCM and TRM.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Threading
Imports AutoUpdaterDotNET
Imports log4net

#End Region

Namespace Manager
Partial Public Class SyncManager


    Public Sub importaDTStagioni(ByVal DT As DataTable)

        Try
            Dim i As Integer
            Dim myNM As New NegoziManager
            For Each Riga As DataRow In DT.Rows
                Dim DataFine As Nullable(Of Date) = Nothing
                ' A DBNull end date stays Nothing, so the season is saved with no end date.
                If Not Riga("DataFine") Is DBNull.Value Then DataFine = Riga("DataFine")
                ' The Stagione column must hold a TipoStagione member name; otherwise Enum.Parse
                ' throws, the loop stops, and rows already saved stay saved.
                Dim Stag As New Stagione(CType([Enum].Parse(GetType(Stagione.TipoStagione), Riga("Stagione")), Stagione.TipoStagione), Riga("DataInizio"), DataFine, Riga("Anno"))
                ' The shop is loaded by IDNegozio for each row, using the one NegoziManager
                ' created before the loop.
                Stag.Salva(myNM.leggiNegozio(Riga("IDNegozio")))
                Stag = Nothing
                i = i + 1
                ' With 3 rows, listeners receive (1,3), (2,3), (3,3).
                RaiseEvent OperazioneInCorso(i, DT.Rows.Count)
            Next
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione delle Stagioni: ", ex)

        Finally
            ' Completion is signalled on error too, so listeners cannot take it as success.
            RaiseEvent OperazioneCompletata()
        End Try

    End Sub


    Public Sub importaDTDesVar(ByVal DT As DataTable)
        Try
            Dim DesVarManager As New fendalia.common.DesvarManager
            ' Every CAUSALE entry is deleted before any row is inserted, so after a failure
            ' partway through, only the rows already reached exist under that key.
            DesVarManager.cancellaChiave("CAUSALE")
            Dim i As Integer
            For Each myRow As DataRow In DT.Rows
                ' Only the Descrizione, Lingue and Note columns go through DBNull2STR; the other
                ' columns are passed as they are.
                Dim myDesVar As New fendalia.common.DesvarManager.DesVar(myRow("Chiave"), myRow("Codice"), Functions.DBNull2STR(myRow("Descrizione")), myRow("Sequenza"), myRow("ID"), Functions.DBNull2STR(myRow("Lingue")), Functions.DBNull2STR(myRow("Note")))
                DesVarManager.nuovo(myDesVar)
                i = i + 1
                RaiseEvent OperazioneInCorso(i, DT.Rows.Count)
            Next
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione di DesVar: ", ex)

        Finally
            RaiseEvent OperazioneCompletata()
        End Try
    End Sub


    Public Sub importaDTMarchiNegozio(ByVal DT As DataTable)
        Try
            Dim NM As New NegoziManager

            Dim i As Integer
            For Each Riga As DataRow In DT.Rows
                ' Each row links one brand, identified by Chiave and Codice, to the shop
                ' IDNegozio.
                NM.associaMarchi(Riga("IDNegozio"), Riga("Chiave"), Riga("Codice"))
                i = i + 1
                RaiseEvent OperazioneInCorso(i, DT.Rows.Count)
            Next
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione dei Marchi: ", ex)

        Finally
            RaiseEvent OperazioneCompletata()
        End Try
    End Sub

    Public Function importaDTArticoli(ByVal DTArticoli As DataTable, ByVal DTBarCode As DataTable, ByVal DTSpezzato As DataTable, ByVal DTBarcodeEliminati As DataTable, ByRef myNegozio As NegoziManager.Negozio) As List(Of ArticoliManager.EtichettaArticolo)
        Dim lstEtichette As New List(Of ArticoliManager.EtichettaArticolo)
        Try
            ' MAM is rebuilt with the configured article-management type for this import and
            ' cleared in Finally.
            MAM = New ArticoliManager(CFGManager.TipoGestioneArticolo)

            Dim ris As List(Of List(Of ArticoliManager.Articolo)) = MAM.importaDTArticoliClient(DTArticoli, DTBarCode, DTSpezzato, DTBarcodeEliminati)
            ' Only the first inner list, the articles with locked fields, is checked; the full
            ' result still goes to frmAggiornaBloccati.
            If ris(0).Count > 0 Then
                'ci sono articoli variati nelle condizioni solite, 
                frmMsgBox.MostraMessaggio("ATTENZIONE: Alcuni articoli hanno i campi bloccati nell'anagrafica." & vbNewLine & _
                     "Controllare i prezzi e scegliere gli eventuali articoli che si vorrà aggiornare", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                Dim myfrm As New frmAggiornaBloccati(ris)
                ' Both branches of the dialog result are empty, so the import carries on whatever
                ' the user chooses.
                If myfrm.ShowDialog(frmDorvoRio) = Windows.Forms.DialogResult.OK Then
                Else
                End If
            End If
            ' Labels are returned only when the setting is on and some prices changed; otherwise
            ' the caller gets the empty list created above.
            If CFGManager.StampaEtichettePrezziModificati Then
                If MAM.lstArticoliPrezziAggiornati.Count > 0 Then
                    lstEtichette = MAM.lstArticoliPrezziAggiornati
                End If
            End If


        Catch ex As Exception
            ' Only this importer logs the error before rethrowing.
            fendalia.common.MyLog.SystemError("ImportDTArticoli", "Errore durante l'importazione degli Articoli! ", ex)
            Throw New Exception("Errore durante l'importazione degli Articoli: ", ex)
        Finally
            MAM = Nothing
        End Try
        ' The list reference survives MAM being set to Nothing in Finally.
        Return lstEtichette
    End Function


    Public Sub importaDTIva(ByVal DT As DataTable)
        Try
            Dim i As Integer
            Dim myIvaManager As New IvaManager
            For Each myRow As DataRow In DT.Rows
                ' A null des_iva becomes an empty string; the other columns are passed as they
                ' are.
                Dim iva_obj As New IvaManager.Iva(myRow("cod_iva"), If(myRow.IsNull("des_iva"), "", myRow("des_iva")), myRow("prc_iva"), myRow("prc_indetraibile"), myRow("flg_iva_esente"), myRow("flg_plafond"))
                myIvaManager.setIva(iva_obj)
                i = i + 1
                RaiseEvent OperazioneInCorso(i, DT.Rows.Count)
            Next
            ' Second pass: local codes absent from the table are deleted. With local A, B, C and
            ' incoming A, C, cancellaIva receives [B]. Errors here are swallowed, so the import
            ' still counts as complete.
            Try
                'rimuovo gli iva
                Dim codiciIva As List(Of String) = IvaManager.getCodiciIva
                For Each myRow As DataRow In DT.Rows
                    codiciIva.Remove(myRow("cod_iva"))
                Next
                IvaManager.cancellaIva(codiciIva)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione dell'Iva: ", ex)

        Finally
            RaiseEvent OperazioneCompletata()
        End Try
    End Sub


    Public Sub importaDTScontrini(ByVal DT As DataTable)
        Try
            ' These delegating importers raise no progress or completion events. SCM is cleared
            ' only on success, while importaDTTirella clears it in Finally.
            SCM = New ScontrinoManager(myLstOfThread)
            SCM.ImportaScontrini(DT)
            SCM = Nothing
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione degli Scontrini: ", ex)
        End Try
    End Sub

    Public Sub importaDTPromoScontrini(ByVal DT As DataTable)
        Try
            SCM = New ScontrinoManager(myLstOfThread)
            SCM.ImportaPromoScontrini(DT)
            SCM = Nothing
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione dei Promo degli Scontrini: ", ex)
        End Try
    End Sub

    Public Sub importaDTTirella(ByVal DT As DataTable)
        Try
            SCM = New ScontrinoManager(myLstOfThread)
            SCM.ImportaTirella(DT)
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione delle Tirelle: ", ex)
        Finally
            SCM = Nothing
        End Try
    End Sub


    Public Sub importaDTTrasferimenti(ByVal DT As DataTable)
        Try
            ' Like the receipt imports, TRM is cleared only when ImportaTrasferimenti returns
            ' normally.
            TRM = New TrasferimentoManager(myLstOfThread)
            TRM.ImportaTrasferimenti(DT)
            TRM = Nothing
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione dei Trasferimenti ", ex)
        End Try
    End Sub

    Public Sub importaDTGiacenza(ByVal DT As DataTable)
        Try
            Dim GM As New GiacenzeManager
            Dim i As Integer
            For Each Riga As DataRow In DT.Rows
                ' Every column is passed unconverted, in the fixed order importa expects; a
                ' missing column throws and stops the import.
                GM.importa(Riga("IDArticolo"), Riga("IDNegozio"), Riga("Ordinato"), Riga("PackingList"), Riga("CaricoBolleServer"), Riga("ScaricoBolleServer"), Riga("CaricoScontriniServer"), Riga("ScaricoScontriniServer"), Riga("CaricoRettifica"), Riga("ScaricoRettifica"), Riga("GiacenzaTotale"), Riga("DataAggTotaleGiacenza"), Riga("UserIns"), Riga("DataIns"))
                i = i + 1
                RaiseEvent OperazioneInCorso(i, DT.Rows.Count)
            Next
        Catch ex As Exception
            Throw New Exception("Errore durante l'importazione delle Giacenze: ", ex)
        Finally
            RaiseEvent OperazioneCompletata()
        End Try
    End Sub


End Class
End Namespace
