' Small replacement for the PowerPacks PrintForm component (Microsoft.VisualBasic.PowerPacks.Printing, not to
' be had here): it prints an image of a form, drawn with Control.DrawToBitmap, through a PrintDocument, to the
' printer, a print preview or a file as PrintAction says.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Enum PrintOption
            FullWindow
        End Enum

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Prints the whole window of form, scaled down to the page's margins when larger.</summary>
        Public Sub Print(ByVal form As Form, ByVal printOption As PrintOption)
            Using immagine As New Bitmap(form.Width, form.Height), doc As New PrintDocument
                form.DrawToBitmap(immagine, New Rectangle(0, 0, form.Width, form.Height))
                doc.DocumentName = DocumentName
                If PrinterSettings IsNot Nothing Then doc.PrinterSettings = PrinterSettings
                AddHandler doc.PrintPage, Sub(s As Object, e As PrintPageEventArgs)
                                              Dim scala As Single = Math.Min(1.0F, Math.Min(e.MarginBounds.Width / immagine.Width, e.MarginBounds.Height / immagine.Height))
                                              e.Graphics.DrawImage(immagine, e.MarginBounds.Left, e.MarginBounds.Top, immagine.Width * scala, immagine.Height * scala)
                                          End Sub
                Select Case PrintAction
                    Case PrintAction.PrintToPreview
                        Using anteprima As New PrintPreviewDialog With {.Document = doc}
                            anteprima.ShowDialog(form)
                        End Using
                    Case PrintAction.PrintToFile
                        doc.PrinterSettings.PrintToFile = True
                        doc.PrinterSettings.PrintFileName = PrintFileName
                        doc.Print()
                    Case Else
                        doc.Print()
                End Select
            End Using
        End Sub
    End Class

End Namespace
