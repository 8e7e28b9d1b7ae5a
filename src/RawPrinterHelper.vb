Imports System.IO
Imports System.Drawing.Printing

''' <summary>
''' Sends a file of raw printer data (the label printer's own commands) to a printer queue as it is.
''' A queue of the system (CUPS) gets it through lpr in raw mode; where no queue of that name exists, as
''' on a machine with no label printer, the data is appended to the journal file
''' RawPrinter.journal.txt in the working folder, under a line naming the printer and the document.
''' </summary>
Public Class RawPrinterHelper

    Public Shared Function SendFileToPrinter(ByVal szPrinterName As String, ByVal szFileName As String, ByVal docName As String) As Boolean
        If PrinterSettings.InstalledPrinters.Cast(Of String)().Contains(szPrinterName) Then
            Dim info As New ProcessStartInfo("lpr", "-P """ & szPrinterName & """ -T """ & docName & """ -o raw """ & szFileName & """") With {.UseShellExecute = False}
            Using p As Process = Process.Start(info)
                p.WaitForExit()
                Return p.ExitCode = 0
            End Using
        End If
        Using giornale As New FileStream("RawPrinter.journal.txt", FileMode.Append, FileAccess.Write)
            Dim testata As Byte() = System.Text.Encoding.UTF8.GetBytes(Now.ToString("yyyy-MM-dd HH:mm:ss") & " [" & szPrinterName & "] " & docName & Environment.NewLine)
            Dim dati As Byte() = File.ReadAllBytes(szFileName)
            giornale.Write(testata, 0, testata.Length)
            giornale.Write(dati, 0, dati.Length)
            giornale.Write(New Byte() {10}, 0, 1)
        End Using
        Return True
    End Function

End Class
