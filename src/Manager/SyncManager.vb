' Holds the shared state of the sync manager: events, helper managers, a data table and adapter, a
' temp folder path and many database command fields. It also holds two shared functions that turn
' TipoSync values into short text codes and back. The constructor keeps the caller's thread list,
' builds the FilesManager from the configured source and FTP paths, and stores the system temp
' path. It calls init last, so init sees every field already set, and field initializers such as
' the temporary table name run before the constructor body.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Threading
Imports System.Data
Imports System.Management

Imports DorvoRio.Manager.Fattura
Imports System.Data.Common


Namespace Manager
    Partial Public Class SyncManager

#Region "Variabili e costruzioni"

        ''' <summary>
        ''' Refers to the same List object the constructor receives, so a thread added through this
        ''' field or by the caller shows up in both places.
        ''' </summary>
        Dim myLstOfThread As List(Of Thread)
        Public Event SalvataggioInCorso As SalvataggioInCorsoEventHandler
        Public Event SalvataggioCompletato As SalvataggioCompletatoEventHandler
        Public Event OperazioneInCorso As OperazioneInCorsoEventHandler
        Public Event OperazioneCompletata As OperazioneCompletataEventHandler

        Dim DT As New DataTable
        Dim DA As DbDataAdapter

        ''' <summary>
        ''' With WithEvents, any Handles clause on these fields is attached when a manager object is
        ''' assigned and detached when it is replaced. Of these seven, the constructor assigns only
        ''' FM, so the rest stay Nothing until they are set.
        ''' </summary>
        Private WithEvents FM As FilesManager
        Private WithEvents SCM As ScontrinoManager
        Private WithEvents TRM As TrasferimentoManager
        Private WithEvents MAM As ArticoliManager
        Private WithEvents FatM As DorvoRio.Manager.Fattura.FatturaManager
        Private WithEvents IvaM As IvaManager
        Private WithEvents PRM As PromozioniManager

        Dim lstExpFiles As New List(Of String)

        ''' <summary>
        ''' ByRef lets this constructor reassign the caller's variable. It does not, and it only
        ''' copies the list reference into myLstOfThread.
        ''' </summary>
        Sub New(ByRef lstOfThread As List(Of Thread))
            myLstOfThread = lstOfThread
            FM = New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
            ' Set before init runs, so init can build temporary file or folder paths from it.
            tmpDir = Path.GetTempPath
            init()
        End Sub

        ''' <summary>
        ''' Maps each listed TipoSync member to its text code. Any other value returns an empty
        ''' string, which GetTipoSyncValore reads back as _NEW, so such a value does not keep its
        ''' identity on a round trip.
        ''' </summary>
        Shared Function GetValoreTipoSync(ByVal appValore As TipoSync) As String
            Select Case appValore
                Case TipoSync._SPE
                    Return "SPE"
                Case TipoSync._NEW
                    Return "NEW"
                Case TipoSync._CAN
                    Return "CAN"
                Case TipoSync._ELI
                    Return "ELI"
                Case TipoSync._NEWELI
                    Return "NEWELI"
                Case TipoSync._SERELI
                    Return "SERELI"
                Case TipoSync._SERVER
                    Return "SERVER"
                Case TipoSync._RIC
                    Return "RIC"
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' The inverse of GetValoreTipoSync for the eight codes. Every other string, including an
        ''' empty one, falls back to _NEW instead of failing. With the default Option Compare Binary
        ''' the match is case-sensitive, so "spe" yields _NEW, not _SPE.
        ''' </summary>
        Shared Function GetTipoSyncValore(ByVal appValore As String) As TipoSync
            Select Case appValore
                Case "SPE"
                    Return TipoSync._SPE
                Case "NEW"
                    Return TipoSync._NEW
                Case "CAN"
                    Return TipoSync._CAN
                Case "ELI"
                    Return TipoSync._ELI
                Case "NEWELI"
                    Return TipoSync._NEWELI
                Case "SERELI"
                    Return TipoSync._SERELI
                Case "SERVER"
                    Return TipoSync._SERVER
                Case "RIC"
                    Return TipoSync._RIC
                Case Else
                    Return TipoSync._NEW
            End Select
        End Function

#End Region
#Region "Comandi"

        ''' <summary>
        ''' The command fields below are declared with no value, so each is Nothing until it is
        ''' assigned. Running one before then throws a NullReferenceException.
        ''' </summary>
        Dim cmdPossessoriNegoziPerClient As DbCommand

        Dim cmdNegoziPerClient As DbCommand

        Dim cmdOperatoriPerClient As DbCommand

        Dim cmdStagioniPerClient As DbCommand
        Dim cmdDesVarPerClient As DbCommand

        Dim cmdIvaPerClient As DbCommand

        Dim cmdMarchioNegozioPerClient As DbCommand
        Dim cmdArticoliPerClient As DbCommand
        Dim cmdTuttiArticoliPerClient As DbCommand
        Dim cmdUltimiArticoliPerClient As DbCommand
        Dim cmdTuttiBarCodePerClient As DbCommand
        Dim cmdBarCodePerClient As DbCommand
        Dim cmdUltimiBarcodePerClient As DbCommand
        Dim cmdBarcodeEliminati As DbCommand

        Dim cmdTuttiSpezzatoPerClient As DbCommand
        Dim cmdSpezzatoPerClient As DbCommand
        Dim cmdUltimiSpezzatoPerClient As DbCommand

        Dim cmdModScontriniDPerServer As DbCommand
        Dim cmdModScontriniTPerServer As DbCommand
        Dim cmdModScontriniTPromoPerServer As DbCommand
        Dim cmdModTirellaPerServer As DbCommand
        Dim cmdScontriniPerClient As DbCommand
        Dim cmdScontriniPromoPerClient As DbCommand
        Dim cmdUltimiScontriniPerClient As DbCommand
        Dim cmdUltimiScontriniPromoPerClient As DbCommand
        Dim cmdScontriniPerServer As DbCommand
        Dim cmdScontriniPromoPerServer As DbCommand

        Dim cmdTrasferimentiPerClient As DbCommand
        Dim cmdUltimiTrasferimentiPerClient As DbCommand
        Dim cmdTrasferimentiPerServer As DbCommand
        Dim cmdModTrasferimentiDPerServer As DbCommand
        Dim cmdModTrasferimentiTPerServer As DbCommand

        Dim cmdGiacenzePerClient As DbCommand
        Dim cmdUltimeGiacenzePerClient As DbCommand

        Dim cmdTirellaPerClient As DbCommand
        Dim cmdUltimeTirellaPerClient As DbCommand
        Dim cmdTirellaPerServer As DbCommand
        Dim cmdMovInvPerServer As DbCommand
        Dim cmdModMovInvPerServer As DbCommand

        Dim cmdFatturePerServer As DbCommand
        Dim cmdFatturePerClient As DbCommand
        Dim cmdUltimeFatturePerClient As DbCommand
        Dim cmdModFattureDPerServer As DbCommand
        Dim cmdModFattureTPerServer As DbCommand

        Dim cmdFidelityPerClient As DbCommand
        Dim cmdUltimeFidelityPerClient As DbCommand
        Dim cmdFidelityPerServer As DbCommand
        Dim cmdModFidelityPerServer As DbCommand

        Dim cmdPromozioniPerClient As DbCommand
        Dim cmdUltimePromozioniPerClient As DbCommand

        Dim cmdPromoFidelityPerClient As DbCommand
        Dim cmdUltimePromoFidelityPerClient As DbCommand
        Dim cmdPromoFidelityPerServer As DbCommand
        Dim cmdModPromoFidelityPerServer As DbCommand
        Dim cmdModMovimentiFidelityPerServer As DbCommand
        Dim cmdMovimentiFidelityPerServer As DbCommand

        Dim cmdBuoniPerClient As DbCommand
        Dim cmdUltimiBuoniPerClient As DbCommand
        Dim cmdBuoniPerServer As DbCommand
        Dim cmdModBuoniPerServer As DbCommand

        Dim cmdPromoArticoliTPerClient As DbCommand
        Dim cmdUltimePromoArticoliTPerClient As DbCommand
        Dim cmdPromoArticoliDPerClient As DbCommand
        Dim cmdUltimePromoArticoliDPerClient As DbCommand

        Dim cmdKitArticolo As DbCommand
        Dim cmdTouchCategoria As DbCommand
        Dim cmdTouchPulsante As DbCommand
        Dim cmdTouchStile As DbCommand

        Dim cmdListiniPrezziTPerClient As DbCommand
        Dim cmdUltimiListiniPrezziTPerClient As DbCommand
        Dim cmdListiniPrezziDPerClient As DbCommand
        Dim cmdUltimiListiniPrezziDPerClient As DbCommand


#End Region

        ''' <summary>
        ''' tmpFileName and tmpDirName start as Nothing. Only tmpDir is given a value in the
        ''' constructor.
        ''' </summary>
        Dim tmpDir As String
        Dim tmpFileName As String
        Dim tmpDirName As String
        ''' <summary>
        ''' Field initializers run before the constructor body, so this name is already in place
        ''' when init is called.
        ''' </summary>
        Dim strTabellaTemporanea As String = "tmpStartUP"

    End Class


End Namespace
