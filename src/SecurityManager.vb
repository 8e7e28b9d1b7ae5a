Imports MRG
Imports DorvoRio.fendalia.common
Imports System.Management
Namespace Manager
Friend Class SecurityManager
    ''' <summary>
    ''' Returns a number derived from the MAC address of the last IP-enabled adapter the WMI query
    ''' yields; with no such adapter the string stays empty and the result is 0.
    ''' </summary>
    Private Function getMacID() As Long
        Dim mc As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")

        Dim moc As ManagementObjectCollection
        Dim id As String = ""
        moc = mc.GetInstances()

        For Each mo As ManagementObject In moc
            If CBool(mo("IPEnabled")) = True Then
                id = mo("MacAddress").ToString
            End If
        Next
        mc.Dispose()

        Dim lngId As Long = 0
        Dim lngIndex As Integer = 1
        Dim strChar As String
        ' Each character folds in as lngId = 2*lngId + value*(2*position), where hex digits count
        ' 0 to 15; for "1A", '1' gives 0+0+1*2 = 2, then 'A' gives 2+2+10*4 = 44.
        For Each c As Char In id
            If Char.IsDigit(c) Then
                lngId += lngId + Integer.Parse(c) * (lngIndex * 2)
            ElseIf Char.IsLetter(c) Then
                strChar = c.ToString.ToUpper
                Select Case strChar
                    Case "A"
                        lngId += lngId + 10 * (lngIndex * 2)
                    Case "B"
                        lngId += lngId + 11 * (lngIndex * 2)
                    Case "C"
                        lngId += lngId + 12 * (lngIndex * 2)
                    Case "D"
                        lngId += lngId + 13 * (lngIndex * 2)
                    Case "E"
                        lngId += lngId + 14 * (lngIndex * 2)
                    Case "F"
                        lngId += lngId + 15 * (lngIndex * 2)
                End Select
            End If
            ' The position advances for every character, so skipped separators like ':' and
            ' letters past F still shift the weights of later characters.
            lngIndex += 1
        Next

        Return lngId
    End Function
    ''' <summary>
    ''' Only the first processor's ProcessorId is kept, so machines with several CPUs give the same
    ''' value as with one; the string is folded the same way as the MAC.
    ''' </summary>
    Private Function getCPUId() As Long
        Dim mc As ManagementClass = New ManagementClass("Win32_Processor")

        Dim id As String = String.Empty
        Dim moc As ManagementObjectCollection = mc.GetInstances()

        For Each mo As ManagementObject In moc
            If id = String.Empty Then
                id = mo("ProcessorId").ToString
            End If
        Next

        mc.Dispose()

        Dim lngId As Long = 0
        Dim lngIndex As Integer = 1
        Dim strChar As String

        For Each c As Char In id
            If Char.IsDigit(c) Then
                lngId += lngId + Integer.Parse(c) * (lngIndex * 2)
            ElseIf Char.IsLetter(c) Then
                strChar = c.ToString.ToUpper
                Select Case strChar
                    Case "A"
                        lngId += lngId + 10 * (lngIndex * 2)
                    Case "B"
                        lngId += lngId + 11 * (lngIndex * 2)
                    Case "C"
                        lngId += lngId + 12 * (lngIndex * 2)
                    Case "D"
                        lngId += lngId + 13 * (lngIndex * 2)
                    Case "E"
                        lngId += lngId + 14 * (lngIndex * 2)
                    Case "F"
                        lngId += lngId + 15 * (lngIndex * 2)
                End Select
            End If
            lngIndex += 1
        Next

        Return lngId

    End Function
    ''' <summary>
    ''' Uses the volume serial number of the drive the application started from, folded with the
    ''' same digit weighting.
    ''' </summary>
    Private Function getHDId() As Long
        Dim strId As String = String.Empty
        ' Takes the first two characters of the startup path, such as "C:", to match the
        ' Win32_LogicalDisk DeviceID form.
        Dim driveLetter As String = Application.StartupPath.Substring(0, 2)
        Dim disk As ManagementObject = New ManagementObject("Win32_LogicalDisk.DeviceID=""" & driveLetter + """")
        Dim prop As PropertyData
        prop = disk.Properties("VolumeSerialNumber")
        strId = prop.Value.ToString
        disk.Dispose()

        Dim lngId As Long = 0
        Dim lngIndex As Integer = 1
        Dim strChar As String
        For Each c As Char In strId
            If Char.IsDigit(c) Then
                lngId += lngId + Integer.Parse(c) * (lngIndex * 2)
            ElseIf Char.IsLetter(c) Then
                strChar = c.ToString.ToUpper
                Select Case strChar
                    Case "A"
                        lngId += lngId + 10 * (lngIndex * 2)
                    Case "B"
                        lngId += lngId + 11 * (lngIndex * 2)
                    Case "C"
                        lngId += lngId + 12 * (lngIndex * 2)
                    Case "D"
                        lngId += lngId + 13 * (lngIndex * 2)
                    Case "E"
                        lngId += lngId + 14 * (lngIndex * 2)
                    Case "F"
                        lngId += lngId + 15 * (lngIndex * 2)
                End Select
            End If
            lngIndex += 1
        Next

        Return lngId

    End Function
    ''' <summary>
    ''' Any exception from the disk or processor lookup switches to the MAC-based value alone, so a
    ''' machine can get a different fingerprint depending on which WMI queries succeed; errors from
    ''' getMacID reach the caller.
    ''' </summary>
    Public Function GetFingerPrint() As Long
        Dim retFingerPrint As Long
        Try
            retFingerPrint = getHDId() + getCPUId()
        Catch ex As Exception
            retFingerPrint = getMacID()
        End Try
        Return retFingerPrint
    End Function
    Public Function CheckKey(ByVal key As Long) As Boolean
        Try
            Dim fingerPrint As Long = GetFingerPrint()
            ' The divisions produce Doubles, so the sum is rounded when stored in a Long; with
            ' fingerprint 4 it is 16 + 13.25 + 113 = 142.25, giving 142. A zero fingerprint makes
            ' 53/0 infinite, the conversion throws, and the Catch returns False.
            Dim keyAttesa As Long = (fingerPrint * fingerPrint) + (53 / fingerPrint) + ((113) * (fingerPrint / 4))
            ' Only an exact match with the value computed from this machine's fingerprint is
            ' accepted.
            Return keyAttesa = key
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
End Namespace
