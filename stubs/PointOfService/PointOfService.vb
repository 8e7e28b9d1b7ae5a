' Plain stand-in for POS for .NET (Microsoft.PointOfService): the fiscal printer and the cash drawer are
' devices not to be had here. Every device name is served. The devices keep the state of their calls
' (open, claimed, enabled, receipt under way), refuse calls out of that state with PosControlException as
' a device does, and append what they receive (receipt lines, adjustments, totals, payments, non-fiscal
' text, reports and day closures, drawer openings) to the journal file PointOfService.journal.txt in the
' working folder, so a run can be read back. Fiscal document numbers are counted on from that journal.
Imports System.IO
Imports System.Linq
Imports System.Threading

Namespace Microsoft.PointOfService

    Public Enum PowerNotification
        Enabled
    End Enum

    Public Enum ControlState
        Closed
        Idle
    End Enum

    Public Enum FiscalPrinterStations
        Receipt
    End Enum

    Public Enum FiscalAdjustment
        AmountDiscount
        AmountSurcharge
        PercentageDiscount
        PercentageSurcharge
    End Enum

    Public Enum FiscalData
        FiscalDocument
        ZReport
    End Enum

    Public Enum ReportType
        [Date]
    End Enum

    Public Class PosControlException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class DeviceInfo
        Friend ReadOnly Type As String
        Friend ReadOnly LogicalName As String

        Friend Sub New(ByVal type As String, ByVal logicalName As String)
            Me.Type = type
            Me.LogicalName = logicalName
        End Sub
    End Class

    Public Class PosExplorer
        ''' <summary>The device of that type and logical name; Nothing for a device without a name.</summary>
        Public Function GetDevice(ByVal type As String, ByVal logicalName As String) As DeviceInfo
            If String.IsNullOrEmpty(logicalName) Then Return Nothing
            Return New DeviceInfo(type, logicalName)
        End Function

        Public Function CreateInstance(ByVal device As DeviceInfo) As PosCommon
            If device Is Nothing Then Throw New ArgumentNullException("device")
            Select Case device.Type
                Case "FiscalPrinter"
                    Return New FiscalPrinter(device.LogicalName)
                Case "CashDrawer"
                    Return New CashDrawer(device.LogicalName)
            End Select
            Throw New PosControlException("Device type '" & device.Type & "' is not served.")
        End Function
    End Class

    Public MustInherit Class PosCommon
        Friend Const FileGiornale As String = "PointOfService.journal.txt"
        Private Shared ReadOnly claims As New Dictionary(Of String, PosCommon)
        Private ReadOnly chiave As String
        Protected ReadOnly Nome As String
        Private aperto As Boolean
        Private abilitato As Boolean

        Protected Sub New(ByVal nome As String)
            Me.Nome = nome
            chiave = Me.GetType.Name & "/" & nome
        End Sub

        ''' <summary>Appends one line to the journal, with time and device.</summary>
        Protected Sub Scrivi(ByVal testo As String)
            SyncLock claims
                File.AppendAllText(FileGiornale, Now.ToString("yyyy-MM-dd HH:mm:ss") & " [" & chiave & "] " & testo & Environment.NewLine)
            End SyncLock
        End Sub

        Protected Sub Verifica(ByVal condizione As Boolean, ByVal errore As String)
            If Not condizione Then Throw New PosControlException(chiave & ": " & errore)
        End Sub

        Public Sub Open()
            aperto = True
        End Sub

        ''' <summary>Exclusive use: waits up to timeout ms while another instance holds the device.</summary>
        Public Sub Claim(ByVal timeout As Integer)
            Verifica(aperto, "not open")
            Dim limite As Date = Now.AddMilliseconds(Math.Max(timeout, 0))
            Do
                SyncLock claims
                    Dim altro As PosCommon = Nothing
                    If Not claims.TryGetValue(chiave, altro) OrElse altro Is Me Then
                        claims(chiave) = Me
                        Return
                    End If
                End SyncLock
                If Now >= limite Then Throw New PosControlException(chiave & ": claimed by another instance")
                Thread.Sleep(20)
            Loop
        End Sub

        Public Sub Release()
            SyncLock claims
                Dim altro As PosCommon = Nothing
                If claims.TryGetValue(chiave, altro) AndAlso altro Is Me Then claims.Remove(chiave)
            End SyncLock
            abilitato = False
        End Sub

        Public Sub Close()
            Release()
            aperto = False
        End Sub

        Public ReadOnly Property State As ControlState
            Get
                Return If(aperto, ControlState.Idle, ControlState.Closed)
            End Get
        End Property

        Public ReadOnly Property Claimed As Boolean
            Get
                SyncLock claims
                    Dim altro As PosCommon = Nothing
                    Return claims.TryGetValue(chiave, altro) AndAlso altro Is Me
                End SyncLock
            End Get
        End Property

        Public Property DeviceEnabled As Boolean
            Get
                Return abilitato
            End Get
            Set(ByVal value As Boolean)
                Verifica(aperto, "not open")
                abilitato = value
            End Set
        End Property
    End Class

    Public Class CashDrawer
        Inherits PosCommon

        Friend Sub New(ByVal nome As String)
            MyBase.New(nome)
        End Sub

        Public Sub OpenDrawer()
            Verifica(DeviceEnabled, "not enabled")
            Scrivi("DRAWER OPENED")
        End Sub
    End Class

    Public Class FiscalDataItem
        Public ReadOnly Property Data As String

        Friend Sub New(ByVal data As String)
            Me.Data = data
        End Sub
    End Class

    Public Class FiscalPrinter
        Inherits PosCommon

        Private Enum Stato
            Monitor
            Scontrino
            ScontrinoPagato
            NonFiscale
        End Enum

        ' The receipt under way belongs to the device (its logical name), not to the instance, as on a
        ' real printer: a receipt begun through one instance can be closed through another.
        Private Shared ReadOnly stati As New Dictionary(Of String, Stato)
        Private Shared ReadOnly pagati As New Dictionary(Of String, Decimal)

        Private Property mStato As Stato
            Get
                SyncLock stati
                    Dim s As Stato = Stato.Monitor
                    stati.TryGetValue(Nome, s)
                    Return s
                End SyncLock
            End Get
            Set(ByVal value As Stato)
                SyncLock stati
                    stati(Nome) = value
                End SyncLock
            End Set
        End Property

        Private Property pagato As Decimal
            Get
                SyncLock pagati
                    Dim p As Decimal
                    pagati.TryGetValue(Nome, p)
                    Return p
                End SyncLock
            End Get
            Set(ByVal value As Decimal)
                SyncLock pagati
                    pagati(Nome) = value
                End SyncLock
            End Set
        End Property

        Public Property PowerNotify As PowerNotification

        Friend Sub New(ByVal nome As String)
            MyBase.New(nome)
        End Sub

        ''' <summary>The stand-in numbers its fiscal documents, which GetData(FiscalDocument) returns.</summary>
        Public ReadOnly Property CapSlpFiscalDocument As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>The device's clock.</summary>
        Public Function GetDate() As Date
            Return Now
        End Function

        ''' <summary>
        ''' FiscalDocument: the number of the last fiscal receipt this device closed; ZReport: the number of the
        ''' Z report under way, the one that will close the fiscal day (those printed plus one), which an RT
        ''' register prints with each receipt's number. Both are read from the journal.
        ''' </summary>
        Public Function GetData(ByVal data As FiscalData, ByVal optArgs As Integer) As FiscalDataItem
            If data = FiscalData.ZReport Then Return New FiscalDataItem(CStr(Righe("] Z REPORT").Count + 1))
            Return New FiscalDataItem(CStr(UltimoDocumento()))
        End Function

        ''' <summary>The journal's lines of this device that hold segno.</summary>
        Private Function Righe(ByVal segno As String) As IEnumerable(Of String)
            If Not File.Exists(FileGiornale) Then Return Enumerable.Empty(Of String)()
            Return File.ReadLines(FileGiornale).Where(Function(l) l.Contains("[FiscalPrinter/" & Nome & segno))
        End Function

        Private Function UltimoDocumento() As Integer
            If Not File.Exists(FileGiornale) Then Return 0
            Dim segno As String = "[FiscalPrinter/" & Nome & "] RECEIPT CLOSED #"
            Return File.ReadLines(FileGiornale).Where(Function(l) l.Contains(segno)).Select(Function(l) CInt(l.Substring(l.IndexOf(segno) + segno.Length))).DefaultIfEmpty(0).Last()
        End Function

        Private Sub Riga(ByVal stati As Stato(), ByVal testo As String)
            Verifica(DeviceEnabled, "not enabled")
            Verifica(stati.Contains(mStato), "not allowed in state " & mStato.ToString)
            Scrivi(testo)
        End Sub

        ''' <summary>Drops a receipt or document under way and goes back to the idle state.</summary>
        Public Sub ResetPrinter()
            Verifica(DeviceEnabled, "not enabled")
            If mStato = Stato.Scontrino OrElse mStato = Stato.NonFiscale Then Scrivi("RESET: " & mStato.ToString & " abandoned")
            mStato = Stato.Monitor
        End Sub

        Public Sub BeginFiscalReceipt(ByVal printHeader As Boolean)
            Riga({Stato.Monitor}, "RECEIPT BEGIN")
            mStato = Stato.Scontrino
            pagato = 0
        End Sub

        Public Sub PrintRecItem(ByVal description As String, ByVal price As Decimal, ByVal quantity As Integer, ByVal vatInfo As Integer, ByVal unitPrice As Decimal, ByVal unitName As String)
            Riga({Stato.Scontrino}, "ITEM '" & description & "' price=" & price & " qty=" & quantity & " vat=" & vatInfo & " unitPrice=" & unitPrice & " unit='" & unitName & "'")
        End Sub

        Public Sub PrintRecItemRefund(ByVal description As String, ByVal amount As Decimal, ByVal quantity As Integer, ByVal vatInfo As Integer, ByVal unitAmount As Decimal, ByVal unitName As String)
            Riga({Stato.Scontrino}, "REFUND '" & description & "' amount=" & amount & " qty=" & quantity & " vat=" & vatInfo & " unitAmount=" & unitAmount & " unit='" & unitName & "'")
        End Sub

        Public Sub PrintRecItemAdjustment(ByVal adjustmentType As FiscalAdjustment, ByVal description As String, ByVal amount As Object, ByVal vatInfo As Integer)
            Riga({Stato.Scontrino}, "ITEM " & adjustmentType.ToString & " '" & description & "' " & Convert.ToString(amount) & " vat=" & vatInfo)
        End Sub

        Public Sub PrintRecMessage(ByVal message As String)
            Riga({Stato.Scontrino, Stato.ScontrinoPagato}, "MESSAGE '" & message & "'")
        End Sub

        Public Sub PrintRecSubtotal(ByVal amount As Decimal)
            Riga({Stato.Scontrino}, "SUBTOTAL " & amount)
        End Sub

        Public Sub PrintRecSubtotalAdjustment(ByVal adjustmentType As FiscalAdjustment, ByVal description As String, ByVal amount As Object)
            Riga({Stato.Scontrino}, "SUBTOTAL " & adjustmentType.ToString & " '" & description & "' " & Convert.ToString(amount))
        End Sub

        ''' <summary>A payment against the receipt's total; once the payments reach it the receipt is closed and numbered.</summary>
        Public Sub PrintRecTotal(ByVal total As Decimal, ByVal payment As Decimal, ByVal description As String)
            Riga({Stato.Scontrino}, "TOTAL " & total & " PAYMENT " & payment & " '" & description & "'")
            pagato += payment
            If pagato >= total Then
                If pagato > total Then Scrivi("CHANGE " & (pagato - total))
                Scrivi("RECEIPT CLOSED #" & (UltimoDocumento() + 1))
                mStato = Stato.ScontrinoPagato
            End If
        End Sub

        Public Sub PrintRecVoid(ByVal description As String)
            Riga({Stato.Scontrino}, "RECEIPT VOID '" & description & "'")
            mStato = Stato.Monitor
        End Sub

        Public Sub EndFiscalReceipt(ByVal printHeader As Boolean)
            Riga({Stato.ScontrinoPagato}, "RECEIPT END")
            mStato = Stato.Monitor
        End Sub

        Public Sub BeginNonFiscal()
            Riga({Stato.Monitor}, "NONFISCAL BEGIN")
            mStato = Stato.NonFiscale
        End Sub

        Public Sub PrintNormal(ByVal station As FiscalPrinterStations, ByVal data As String)
            Riga({Stato.NonFiscale}, "TEXT '" & data.TrimEnd(ControlChars.Cr, ControlChars.Lf) & "'")
        End Sub

        Public Sub EndNonFiscal()
            Riga({Stato.NonFiscale}, "NONFISCAL END")
            mStato = Stato.Monitor
        End Sub

        ''' <summary>The last fiscal receipt printed again, outside a receipt.</summary>
        Public Sub PrintDuplicateReceipt()
            Riga({Stato.Monitor}, "DUPLICATE RECEIPT #" & UltimoDocumento())
        End Sub

        ''' <summary>The fiscal memory's report between two dates (ddMMyyyyHHmm).</summary>
        Public Sub PrintReport(ByVal reportType As ReportType, ByVal startNum As String, ByVal endNum As String)
            Riga({Stato.Monitor}, "REPORT " & reportType.ToString & " " & startNum & "-" & endNum)
        End Sub

        ''' <summary>The day's financial report; the fiscal day stays open.</summary>
        Public Sub PrintXReport()
            Riga({Stato.Monitor}, "X REPORT")
        End Sub

        ''' <summary>The day's fiscal closure.</summary>
        Public Sub PrintZReport()
            Riga({Stato.Monitor}, "Z REPORT")
        End Sub
    End Class

End Namespace
