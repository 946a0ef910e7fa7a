' Stand-in for Microsoft.Office.Interop.Word: a document is the text of a file (a MIME message
' through MimeKit, a text file as text, any other as its name) with its pictures as inline shapes,
' an A4 page setup and a header; ExportAsFixedFormat writes the header lines and the text to PDF.
' Only the members MelneMex calls.
Imports MimeKit

Namespace Microsoft.Office.Interop.Word

    Public Enum WdExportFormat
        wdExportFormatPDF = 17
    End Enum

    Public Enum WdInlineShapeType
        wdInlineShapeLinkedPicture = 4
        wdInlineShapePicture = 3
    End Enum

    Public Enum WdHeaderFooterIndex
        wdHeaderFooterPrimary = 1
    End Enum

    Public Enum WdBorderType
        wdBorderBottom = -3
    End Enum

    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
    End Enum

    Public Enum WdCollapseDirection
        wdCollapseEnd = 0
        wdCollapseStart = 1
    End Enum

    Public Enum WdColor
        wdColorBlack = 0
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
    End Enum

    Public Enum WdLineSpacing
        wdLineSpaceSingle = 0
    End Enum

    Public Class _Application
        Public ReadOnly Property Documents As New Documents()

        Public Sub Quit()
        End Sub
    End Class

    Public Class Application
        Inherits _Application
    End Class

    Public Class Documents
        Public Function Open(FileName As Object) As Document
            Return New Document(CStr(FileName))
        End Function
    End Class

    Public Class _Document
        Private ReadOnly text As String
        Public ReadOnly Property PageSetup As New PageSetup()
        Public ReadOnly Property InlineShapes As New InlineShapes()
        Public ReadOnly Property Sections As New Sections()

        Friend Sub New(fileName As String)
            Select Case Path.GetExtension(fileName).ToLower()
                Case ".mht", ".mhtml", ".eml"
                    Dim message = MimeMessage.Load(fileName)
                    text = "De: " & message.From.ToString() & vbLf & "Para: " & message.To.ToString() & vbLf &
                           "Data: " & message.Date.ToString("dd-MM-yyyy HH:mm") & vbLf & "Assunto: " & message.Subject & vbLf & vbLf &
                           If(message.TextBody, PdfLines.HtmlText(If(message.HtmlBody, "")))
                    For Each picture In message.BodyParts.OfType(Of MimePart)().Where(Function(p) p.ContentType.MediaType = "image")
                        Dim data As New MemoryStream()
                        picture.Content.DecodeTo(data)
                        data.Position = 0
                        Using image = System.Drawing.Image.FromStream(data)
                            InlineShapes.Items.Add(New InlineShape With {.Width = image.Width * 72 / image.HorizontalResolution, .Height = image.Height * 72 / image.VerticalResolution})
                        End Using
                    Next
                Case ".txt", ".xml", ".html", ".htm", ".rtf"
                    text = File.ReadAllText(fileName)
                Case Else
                    ' Any other file type gives just its file name as the text, unlike Word, which
                    ' opens the file's own content or fails.
                    text = Path.GetFileName(fileName)
            End Select
        End Sub

        Public Sub ExportAsFixedFormat(OutputFileName As String, ExportFormat As WdExportFormat)
            Dim header = Sections.Item(1).Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text.Trim(ControlChars.Cr, ControlChars.Lf)
            ' The format argument, page setup, fonts, borders and inline shapes are ignored, and
            ' the PDF gets only the header and text lines, unlike Word, which exports the laid-out
            ' document.
            PdfLines.Write(OutputFileName, If(header = "", {}, PdfLines.SplitLines(header)), PdfLines.SplitLines(text))
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Document
        Inherits _Document

        Friend Sub New(fileName As String)
            MyBase.New(fileName)
        End Sub
    End Class

    ''' <summary>A4 in points, with 72-point margins.</summary>
    Public Class PageSetup
        Public Property PageWidth As Single = 595
        Public Property PageHeight As Single = 842
        Public Property TopMargin As Single = 72
        Public Property BottomMargin As Single = 72
        Public Property LeftMargin As Single = 72
        Public Property RightMargin As Single = 72
        Public Property Gutter As Single = 0
    End Class

    Public Class InlineShapes
        Friend ReadOnly Items As New List(Of InlineShape)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As InlineShape
            Get
                Return Items(index - 1)
            End Get
        End Property
    End Class

    ''' <summary>A picture; with the aspect ratio locked, setting one side scales the other.</summary>
    Public Class InlineShape
        Private widthPoints, heightPoints As Single
        Public Property Type As WdInlineShapeType = WdInlineShapeType.wdInlineShapePicture
        Public Property LockAspectRatio As Microsoft.Office.Core.MsoTriState = Microsoft.Office.Core.MsoTriState.msoFalse

        Public Property Width As Single
            Get
                Return widthPoints
            End Get
            Set(value As Single)
                If LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue AndAlso widthPoints > 0 Then heightPoints = heightPoints * value / widthPoints
                widthPoints = value
            End Set
        End Property

        Public Property Height As Single
            Get
                Return heightPoints
            End Get
            Set(value As Single)
                If LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue AndAlso heightPoints > 0 Then widthPoints = widthPoints * value / heightPoints
                heightPoints = value
            End Set
        End Property
    End Class

    Public Class Sections
        Private ReadOnly first As New Section()

        Public Function Item(index As Integer) As Section
            ' Any index gives the one section, unlike Word, which raises an error for an index
            ' past the last section.
            Return first
        End Function
    End Class

    Public Class Section
        Private ReadOnly primary As New HeaderFooter()

        Public Function Headers(index As WdHeaderFooterIndex) As HeaderFooter
            ' Every header index gives the same primary header, unlike Word, which keeps
            ' first-page and even-page headers apart.
            Return primary
        End Function
    End Class

    Public Class HeaderFooter
        Friend ReadOnly Text As New System.Text.StringBuilder()

        ''' <summary>Every range of the header reads and writes the header's whole text.</summary>
        Public ReadOnly Property Range As Range
            Get
                Return New Range(Text)
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly content As System.Text.StringBuilder
        Public ReadOnly Property Font As New Font()
        Public ReadOnly Property ParagraphFormat As New ParagraphFormat()
        Public ReadOnly Property Paragraphs As Paragraphs

        Friend Sub New(content As System.Text.StringBuilder)
            Me.content = content
            Paragraphs = New Paragraphs(content)
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return content.ToString()
            End Get
        End Property

        Public Sub Delete()
            content.Clear()
        End Sub

        Public Sub InsertAfter(text As String)
            content.Append(text)
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, unlike Word, which shrinks the range to its start or end
        ''' point.
        ''' </summary>
        Public Sub Collapse(direction As WdCollapseDirection)
        End Sub
    End Class

    Public Class Paragraphs
        Private ReadOnly content As System.Text.StringBuilder

        Friend Sub New(content As System.Text.StringBuilder)
            Me.content = content
        End Sub

        ''' <summary>Ends the text with a paragraph mark.</summary>
        Public Function Add(range As Range) As Paragraph
            ' The range argument is ignored and the mark always goes at the end, unlike Word,
            ' which adds the paragraph before that range.
            content.Append(vbCr)
            Return New Paragraph()
        End Function
    End Class

    Public Class Paragraph
        Public Function Borders(type As WdBorderType) As Border
            Return New Border()
        End Function
    End Class

    Public Class Border
        Public Property LineStyle As WdLineStyle
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Single
        Public Property Bold As Integer
        Public Property Italic As Integer
        Public Property Color As WdColor
        Public Property AllCaps As Integer
        Public Property StrikeThrough As Integer
        Public Property Superscript As Integer
        Public Property Subscript As Integer
        Public Property Spacing As Single
        Public Property Scaling As Integer
    End Class

    Public Class ParagraphFormat
        Public Property Alignment As WdParagraphAlignment
        Public Property LineSpacingRule As WdLineSpacing
        Public Property KeepTogether As Integer
        Public Property KeepWithNext As Integer
        Public Property PageBreakBefore As Integer
        Public Property WidowControl As Integer
        Public ReadOnly Property TabStops As New TabStops()
    End Class

    Public Class TabStops
        Public Sub ClearAll()
        End Sub
    End Class

End Namespace
