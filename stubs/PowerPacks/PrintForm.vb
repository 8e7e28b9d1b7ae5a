' Small replacement for the PowerPacks PrintForm component (Microsoft.VisualBasic.PowerPacks.Printing, not to
' be had here): it prints an image of a form's window, its controls drawn one by one with Control.DrawToBitmap
' on the form's colour, through a PrintDocument, to the printer, a print preview or a file as PrintAction says.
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

        ''' <summary>Draws each visible child of c, then its children, at its place from (x, y); the last of Controls is the lowest.</summary>
        Private Shared Sub Disegna(ByVal c As Control, ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer)
            For i As Integer = c.Controls.Count - 1 To 0 Step -1
                Dim figlio As Control = c.Controls(i)
                If figlio.Visible AndAlso figlio.Width > 0 AndAlso figlio.Height > 0 Then
                    Using b As New Bitmap(figlio.Width, figlio.Height)
                        figlio.DrawToBitmap(b, New Rectangle(0, 0, figlio.Width, figlio.Height))
                        g.DrawImage(b, x + figlio.Left, y + figlio.Top)
                    End Using
                    Disegna(figlio, g, x + figlio.Left, y + figlio.Top)
                End If
            Next
        End Sub

        ''' <summary>Prints the window of form, scaled down to the page's margins when larger.</summary>
        Public Sub Print(ByVal form As Form, ByVal printOption As PrintOption)
            Using immagine As New Bitmap(form.ClientSize.Width, form.ClientSize.Height), doc As New PrintDocument
                Using g As Graphics = Graphics.FromImage(immagine)
                    g.Clear(form.BackColor)
                    Disegna(form, g, 0, 0)
                End Using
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
