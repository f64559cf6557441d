Imports System.IO
Imports UglyToad.PdfPig
Imports UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor

''' <summary>
''' Pratinjau PDF: shows the text of each page of the PDF in a read-only box.
''' </summary>
Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend ReadOnly IsiPdf As New TextBox() With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .WordWrap = False}

    Public Sub New(pdfPath As String)
        Text = "Pratinjau PDF - " & Path.GetFileName(pdfPath)
        Size = New Size(700, 800)
        Controls.Add(IsiPdf)
        Using pdf = PdfDocument.Open(pdfPath)
            IsiPdf.Text = String.Join(vbCrLf & vbCrLf, pdf.GetPages().Select(Function(page) ContentOrderTextExtractor.GetText(page).Replace(vbLf, vbCrLf)))
        End Using
    End Sub
End Class
