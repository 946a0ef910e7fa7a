' Stand-in for iTextSharp.text.pdf.parser (not in the served iTextSharp.LGPLv2.Core): it hands
' the page on to PdfPig, which extracts its text. PdfLines writes the PDFs of the Office stand-ins.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Text.RegularExpressions

Namespace iTextSharp.text.pdf.parser

    Public NotInheritable Class PdfTextExtractor
        Private Sub New()
        End Sub

        ''' <summary>The words of one page (numbered from 1), in reading order, joined by spaces.</summary>
        Public Shared Function GetTextFromPage(reader As PdfReader, pageNumber As Integer) As String
            Dim onePage As New MemoryStream()
            Dim document As New Document()
            Dim copy As New PdfCopy(document, onePage)
            document.Open()
            copy.AddPage(copy.GetImportedPage(reader, pageNumber))
            document.Close()
            Using pdf = UglyToad.PdfPig.PdfDocument.Open(onePage.ToArray())
                Return String.Join(" ", pdf.GetPage(1).GetWords().Select(Function(w) w.Text))
            End Using
        End Function
    End Class

End Namespace

Friend Module PdfLines

    ''' <summary>Writes an A4 PDF: the header lines above a rule, then the body lines.</summary>
    Friend Sub Write(path As String, header As IEnumerable(Of String), body As IEnumerable(Of String))
        Dim document As New Document(PageSize.A4, 72, 72, 72, 72)
        Using output As New FileStream(path, FileMode.Create)
            PdfWriter.GetInstance(document, output)
            document.Open()
            Dim font = FontFactory.GetFont(FontFactory.HELVETICA, 10)
            For Each line In header
                document.Add(New Paragraph(line, font))
            Next
            If header.Any() Then document.Add(New Paragraph(New String("_"c, 80), font))
            For Each line In body
                document.Add(New Paragraph(line, font))
            Next
            If Not header.Any() AndAlso Not body.Any() Then document.Add(New Paragraph(" ", font))
            document.Close()
        End Using
    End Sub

    ''' <summary>The text of an HTML body: tags dropped, line breaks kept, entities decoded.</summary>
    Friend Function HtmlText(html As String) As String
        Dim text = Regex.Replace(html, "<(head|style|script)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        text = Regex.Replace(text, "<(br|/p|/div|/tr|/h[1-6])[^>]*>", vbLf, RegexOptions.IgnoreCase)
        Return Net.WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]+>", "")).Trim()
    End Function

    Friend Function SplitLines(text As String) As String()
        Return text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ControlChars.Lf)
    End Function

End Module
