' Plain stand-in for Windows WMI (System.Management), a Windows service that can't be had here: only the classes
' and properties that the licence fingerprint reads, answered with this machine's own values read from the system.
' Win32_NetworkAdapterConfiguration: one instance per network adapter (loopback left out), its MACAddress and
' IPEnabled (it has an address). Win32_Processor: one instance per physical processor of /proc/cpuinfo, its
' ProcessorId as Windows makes it on x86 (the CPUID feature bits and signature, from the flags, family, model and
' stepping shown there). Win32_LogicalDisk: the disk that holds the running program, its DeviceID named as Windows
' names a drive, by the first two characters of its paths, and its VolumeSerialNumber the id the kernel gives the
' filesystem (`stat -f`, made from the filesystem's UUID).
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Net.NetworkInformation

Namespace System.Management

    Public Class PropertyData
        Public Property Value As Object
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    ''' <summary>A WMI object: its properties by name (case not counted, as in WMI), __CLASS its class.</summary>
    Public Class ManagementObject
        Implements IDisposable

        Public ReadOnly Properties As Dictionary(Of String, PropertyData)

        Friend Sub New(ByVal classe As String, ByVal ParamArray nomiValori() As Object)
            Properties = New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)
            Properties("__CLASS") = New PropertyData With {.Value = classe}
            For i As Integer = 0 To nomiValori.Length - 2 Step 2
                Properties(CStr(nomiValori(i))) = New PropertyData With {.Value = nomiValori(i + 1)}
            Next
        End Sub

        ''' <summary>The instance that the path names: Class.Key="value".</summary>
        Public Sub New(ByVal path As String)
            Dim punto As Integer = path.IndexOf("."c), uguale As Integer = path.IndexOf("="c)
            Dim chiave As String = path.Substring(punto + 1, uguale - punto - 1), valore As String = path.Substring(uguale + 1).Trim(""""c)
            Dim trovato As ManagementObject = New ManagementClass(path.Substring(0, punto)).GetInstances().FirstOrDefault(Function(mo) valore.Equals(CStr(mo(chiave)), StringComparison.OrdinalIgnoreCase))
            If trovato Is Nothing Then Throw New KeyNotFoundException("Not found: " & path)
            Properties = trovato.Properties
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName).Value
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Properties.Clear()
        End Sub
    End Class

    ''' <summary>A WMI class; GetInstances reads its instances from this machine.</summary>
    Public Class ManagementClass
        Inherits ManagementObject

        Public Sub New(ByVal path As String)
            MyBase.New(path, {})
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim classe As String = CStr(Me("__CLASS"))
            Dim istanze As New ManagementObjectCollection
            Select Case classe
                Case "Win32_NetworkAdapterConfiguration"
                    For Each scheda As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                        If scheda.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                            Dim mac As String = String.Join(":", scheda.GetPhysicalAddress().GetAddressBytes().Select(Function(b) b.ToString("X2")))
                            istanze.Add(New ManagementObject(classe, "MACAddress", If(mac = "", Nothing, mac), "IPEnabled", scheda.GetIPProperties().UnicastAddresses.Count > 0))
                        End If
                    Next
                Case "Win32_Processor"
                    Dim fisici As New HashSet(Of String)
                    For Each blocco As String In File.ReadAllText("/proc/cpuinfo").Split({vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                        Dim campi As Dictionary(Of String, String) = blocco.Split(CChar(vbLf)).Where(Function(r) r.Contains(":")).ToDictionary(Function(r) r.Substring(0, r.IndexOf(":"c)).Trim, Function(r) r.Substring(r.IndexOf(":"c) + 1).Trim)
                        If campi.ContainsKey("processor") AndAlso fisici.Add(If(campi.ContainsKey("physical id"), campi("physical id"), "")) Then
                            istanze.Add(New ManagementObject(classe, "ProcessorId", IdProcessore(campi)))
                        End If
                    Next
                Case "Win32_LogicalDisk"
                    Dim cartella As String = AppDomain.CurrentDomain.BaseDirectory
                    istanze.Add(New ManagementObject(classe, "DeviceID", cartella.Substring(0, 2), "VolumeSerialNumber", IdFilesystem(cartella)))
                Case Else
                    Throw New KeyNotFoundException("Invalid class: " & classe)
            End Select
            Return istanze
        End Function

        ''' <summary>CPUID 1's EDX (feature bits, by their names in the flags) and EAX (signature) in hex; Nothing where cpuinfo shows no x86 family.</summary>
        Private Shared Function IdProcessore(ByVal campi As Dictionary(Of String, String)) As String
            If Not campi.ContainsKey("cpu family") Then Return Nothing
            Dim famiglia As Integer = CInt(campi("cpu family")), modello As Integer = CInt(campi("model"))
            Dim firma As Integer = CInt(campi("stepping")) Or (modello And 15) << 4 Or Math.Min(famiglia, 15) << 8 Or (modello >> 4) << 16 Or Math.Max(famiglia - 15, 0) << 20
            Dim flags() As String = If(campi.ContainsKey("flags"), campi("flags"), "").Split(" "c)
            Dim bit() As String = "fpu vme de pse tsc msr pae mce cx8 apic - sep mtrr pge mca cmov pat pse36 pn clflush - dts acpi mmx fxsr sse sse2 ss ht tm ia64 pbe".Split(" "c)
            Dim caratteristiche As Long = 0
            For i As Integer = 0 To bit.Length - 1
                If flags.Contains(bit(i)) Then caratteristiche = caratteristiche Or (1L << i)
            Next
            Return caratteristiche.ToString("X8") & firma.ToString("X8")
        End Function

        ''' <summary>The id of the filesystem that holds the folder, as statfs gives it.</summary>
        Private Shared Function IdFilesystem(ByVal cartella As String) As String
            Using p As Process = Process.Start(New ProcessStartInfo("stat", "-f -c %i """ & cartella & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim id As String = p.StandardOutput.ReadToEnd().Trim()
                p.WaitForExit()
                If p.ExitCode <> 0 OrElse id = "" Then Throw New IOException("stat -f " & cartella & ": " & p.ExitCode)
                Return id.ToUpperInvariant()
            End Using
        End Function
    End Class

End Namespace
