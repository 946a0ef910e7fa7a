' Stand-in for Microsoft.Office.Interop.Excel and .PowerPoint: they write a plain PDF of the
' sheet's rows or naming the presentation. Only the members MelneMex calls.

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFixedFormatType
        xlTypePDF = 0
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks()

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            Return New Workbook(Filename)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly rows As String()
        Public ReadOnly Property Sheets As New List(Of Worksheet) From {New Worksheet()}

        Friend Sub New(fileName As String)
            ' Only these text formats are read, one row per line; any other file gives a single
            ' row holding its name, unlike Excel, which loads the workbook's cells.
            Select Case IO.Path.GetExtension(fileName).ToLower()
                Case ".csv", ".prn", ".txt", ".dif", ".slk"
                    rows = File.ReadAllLines(fileName)
                Case Else
                    rows = {IO.Path.GetFileName(fileName)}
            End Select
        End Sub

        Public Sub ExportAsFixedFormat([Type] As XlFixedFormatType, Filename As Object)
            PdfLines.Write(CStr(Filename), {}, rows)
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Worksheet
        Public ReadOnly Property PageSetup As New PageSetup()
    End Class

    Public Class PageSetup
        Public Property FitToPagesWide As Object
        Public Property FitToPagesTall As Object
        Public Property Zoom As Object
    End Class

End Namespace

Namespace Microsoft.Office.Interop.PowerPoint

    Public Enum PpFixedFormatType
        ppFixedFormatTypePDF = 2
    End Enum

    Public Class Application
        Public ReadOnly Property Presentations As New Presentations()

        Public Sub Quit()
        End Sub
    End Class

    Public Class Presentations
        Public Function Open(FileName As String, Optional [ReadOnly] As Microsoft.Office.Core.MsoTriState = 0, Optional Untitled As Microsoft.Office.Core.MsoTriState = 0, Optional WithWindow As Microsoft.Office.Core.MsoTriState = -1) As Presentation
            Return New Presentation(FileName)
        End Function
    End Class

    Public Class _Presentation
        Private ReadOnly fileName As String

        Friend Sub New(fileName As String)
            Me.fileName = fileName
        End Sub

        ''' <summary>
        ''' The export type is ignored and the PDF holds one line naming the file, unlike
        ''' PowerPoint, which renders the slides.
        ''' </summary>
        Public Sub ExportAsFixedFormat(Path As String, FixedFormatType As PpFixedFormatType)
            PdfLines.Write(Path, {}, {"Apresentação: " & IO.Path.GetFileName(fileName)})
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Presentation
        Inherits _Presentation

        Friend Sub New(fileName As String)
            MyBase.New(fileName)
        End Sub
    End Class

End Namespace
