' Opens a PDF file and returns the text of all its pages, joined with no separator.
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.parser
Imports System.Text

Public Class PDFProcessor

    Public Shared Function ExtractTextFromPDF(pdfPath As String) As String
        Dim text As New StringBuilder()
        Using reader As New PdfReader(pdfPath)
            ' PdfReader numbers pages from 1, so the loop runs from 1 through NumberOfPages
            ' inclusive.
            For i As Integer = 1 To reader.NumberOfPages
                text.Append(PdfTextExtractor.GetTextFromPage(reader, i))
            Next
        End Using
        Return text.ToString()
    End Function

End Class
