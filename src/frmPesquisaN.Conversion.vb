Imports System.IO
Imports System.IO.Compression
Imports Microsoft.Office.Interop

Partial Public Class frmPesquisaN
    Inherits System.Windows.Forms.Form

    ' Conversão de documentos para PDF
    Private Sub ConvertFileToPDF(filePath As String, strFolderPath As String, Optional i As Integer = 0, Optional j As Integer = 0, Optional ByRef Counter As Integer = 0)

        'Obtenha a extensão do arquivo
        Dim fileExtension As String = LCase(Path.GetExtension(filePath))
        'Obtenha o nome do arquivo sem a extensão
        Dim fileNameWithoutExtension As String = Path.GetFileNameWithoutExtension(filePath)

        ' Defina o caminho de saída do PDF, logo definido com o mesmo caminho do diretório (arquivo anexado) e mesmo nome + .pdf
        Dim strOut As String = Path.Combine(strFolderPath, fileNameWithoutExtension & ".pdf")

        ' Faça a conversão com base na extensão do arquivo
        Select Case fileExtension

            ' Caso de arquivo de mensagem do Outlook
            Case ".msg"
                ' Abra o Outlook
                Dim outlookApp As Outlook.Application
                Try
                    ' Reuses a running Outlook if there is one. GetActiveObject throws when none
                    ' is running, and only then is a new instance started.
                    outlookApp = System.Runtime.InteropServices.Marshal.GetActiveObject("Outlook.Application")
                Catch ex As Exception
                    outlookApp = New Outlook.Application
                End Try

                ' Abra o arquivo de mensagem .msg em Outlook
                Dim mailItem As Outlook.MailItem = outlookApp.CreateItemFromTemplate(filePath)

                ' Converta a mensagem para PDF
                ConvertEmailToPDF(mailItem, strOut)

                ' Guarde os anexos do email no diretório. The loop runs over a copy of the list, as
                ' each attachment is deleted from the mail below.
                For Each attachment As Outlook.Attachment In mailItem.Attachments.Cast(Of Outlook.Attachment)().ToList()
                    Dim SavePath As String = Path.Combine(strFolderPath, Path.GetFileName(attachment.FileName))
                    attachment.SaveAsFile(SavePath)
                    ' Attachments are saved into the root folder, so after conversion the closing
                    ' deletion never removes them. Counter is passed on, as for a zip's files.
                    ConvertFileToPDF(SavePath, strFolderPath, 0, 0, Counter)

                    ' Delete the attachment file
                    attachment.Delete()

                    ' Each attachment wrapper is released in the loop so it does not keep the mail
                    ' item referenced.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(attachment)
                Next

                ' Feche o arquivo de email
                mailItem.Close(Outlook.OlInspectorClose.olDiscard)

                ' Release the mail item object
                Threading.Thread.Sleep(1000)
                System.Runtime.InteropServices.Marshal.ReleaseComObject(mailItem)
                mailItem = Nothing

                'Release the application object
                Threading.Thread.Sleep(1000)
                ' This drops only this reference and does not quit Outlook, so an instance the
                ' user already had open stays open.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(outlookApp)
                outlookApp = Nothing

                ' Forces any remaining COM wrappers to be finalised so Outlook lets go of the .msg
                ' before the closing File.Delete.
                GC.Collect()
                GC.WaitForPendingFinalizers()

                ' Caso de arquivos de texto e em Word 
            Case ".doc", ".docx", ".dot", ".dotx", ".docm", ".dotm", ".docb", ".rtf", ".txt", ".wps", ".odt", ".xml", ".html", ".htm", ".mht", ".mhtml", ".epub", ".eml"
                If fileExtension = ".pdf" Then Exit Sub

                ' Converta arquivo Word para PDF
                Dim wordApp As Word._Application = New Word.Application
                Dim wordDoc As Word._Document = wordApp.Documents.Open(filePath)
                ' For example, C:\in\Report.docx with folder C:\out gives C:\out\Report.pdf. Files
                ' differing only in extension map to the same PDF name.
                wordDoc.ExportAsFixedFormat(strOut, Word.WdExportFormat.wdExportFormatPDF)
                ' Closing without saving leaves the source unchanged before the closing deletion.
                wordDoc.Close(SaveChanges:=False)
                wordApp.Quit()

                ' Caso de arquivos em Excel
            Case ".xls", ".xlsx", ".xlsm", ".xlsb", ".xlt", ".xltx", ".xltm", ".csv", ".ods", ".prn", ".slk", ".dif", ".xlam", ".xla", ".xlw", ".xlr", ".xlk"
                ' Converta arquivo Excel para PDF
                Dim excelApp As New Excel.Application
                Dim excelWorkbook As Excel.Workbook = excelApp.Workbooks.Open(filePath)
                For Each worksheet As Excel.Worksheet In excelWorkbook.Sheets
                    worksheet.PageSetup.FitToPagesWide = 1
                    worksheet.PageSetup.FitToPagesTall = False
                    ' Zoom must be False for the FitToPages settings to apply. Each sheet is one
                    ' page wide and as many pages tall as needed.
                    worksheet.PageSetup.Zoom = False
                Next
                ' Exports the whole workbook, all sheets, into one PDF.
                excelWorkbook.ExportAsFixedFormat(Type:=Excel.XlFixedFormatType.xlTypePDF, Filename:=strOut)
                excelWorkbook.Close(SaveChanges:=False)
                excelApp.Quit()

                ' Apaga o arquivo (neste caso é necessário porque o Excel converte a hora como um arquivo excel que é imune à contagem)
                File.Delete(filePath)

                ' Release the objects
                Runtime.InteropServices.Marshal.ReleaseComObject(excelWorkbook)
                excelWorkbook = Nothing
                excelApp.Quit()
                Runtime.InteropServices.Marshal.ReleaseComObject(excelApp)
                excelApp = Nothing
                GC.Collect()

                ' Caso de arquivos em Power Point
            Case ".ppt", ".pptx"
                ' Converta arquivo PowerPoint para PDF
                Dim powerPointApp As New PowerPoint.Application
                ' The arguments are ReadOnly, Untitled and WithWindow, in that order.
                Dim presentation As PowerPoint._Presentation = powerPointApp.Presentations.Open(filePath, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue)
                presentation.ExportAsFixedFormat(Path:=strOut, FixedFormatType:=PowerPoint.PpFixedFormatType.ppFixedFormatTypePDF)
                presentation.Close()
                powerPointApp.Quit()

                ' Caso de arquivos de imagem (inúmeras extensões)
            Case ".jpg", ".jpeg", ".bmp", ".gif", ".png", ".svg", ".webp", ".tif", ".tiff", ".emf", ".wmf", ".dib", ".rle", ".ico", ".icon", ".pcx", ".eps", ".raw"
                ConvertImageToPDF(filePath, strFolderPath)

                ' Caso de arquivos comprimidos
            Case ".zip"
                ' Extraia (descompacte) o ficheiro para um diretório temporário
                Dim extractDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                ' The random folder lies outside strFolderPath, so extracted PDFs are moved into
                ' it and the other extracted files are deleted once converted. The whole tree is
                ' then removed recursively.
                Directory.CreateDirectory(extractDir)
                ' Descompacta o ficheiro .zip para o diretório extractDir
                ZipFile.ExtractToDirectory(filePath, extractDir)

                'Processa os ficheiros do zip a partir do diretorio extractDir
                ProcessDirectory(extractDir, strFolderPath, i, j, Counter)

                ' Apaga o diretório temporário
                Directory.Delete(extractDir, True)

                '''caso video ou audio
            Case ".mp4", ".mkv", ".flv", ".avi", ".wmv", ".mp3", ".wav", ".flac", ".aac", ".ogg", ".mov", ".m4v", ".3gp", ".webm", ".mpeg", ".mpg", ".vob", ".ogv", ".rm", ".rmvb", ".asf", ".ts", ".divx", ".dat", ".swf", ".mts", ".m2ts", ".dv", ".wma", ".m4a", ".alac", ".aiff", ".dsd", ".mid", ".midi", ".ra", ".ape", ".opus", ".amr", ".ac3", ".au", ".mp2", ".pcm"
                ' Don´t convert
                Call MsgBox("Atenção: Video/audio detectados, verifique a pasta HabilusMail", MsgBoxStyle.Exclamation)
                ' One from outside the root (a zip's) is moved in, so MoveAudioVideoFiles hands it on.
                Dim keptPath As String = Path.Combine(strFolderPath, Path.GetFileName(filePath))
                If Not filePath.StartsWith(strFolderPath) AndAlso Not File.Exists(keptPath) Then File.Move(filePath, keptPath)

                ' Caso de arquivos PDF
            Case ".pdf"
                '' Caso de uma imagem ou anexo "já em formato PDF"
                'Se estiver dentro da pasta raiz, Não move (já está onde queria estar, dentro da raiz)
                If filePath.StartsWith(strFolderPath) Then Exit Sub

                'Se estiver fora da pasta raiz, move- a para lá, para deixar tudo à mao.
                Dim newFilePath As String = Path.Combine(strFolderPath, Path.GetFileName(filePath))

                'Verificar se o ficheiro ja existe para nao sobrepor (o FileMove não "Overwrites")
                If File.Exists(newFilePath) Then Exit Sub 'Ja existe, por isso cancelar, não pode repetir o mesmo ficheiro com a mesma informaçao para evitar o optimizer que deve ser feito para juntar tudo no fim sem repetir informaao e consequentemente com menos paginas

                File.Move(filePath, newFilePath)
                ' Leaving here skips the closing deletion, since the file has already been moved.
                Exit Sub

            ' Unlisted extensions are not converted. Like the audio and video case, one from outside
            ' strFolderPath is moved into it, unless a file there has its name.
            Case Else
                Dim keptPath As String = Path.Combine(strFolderPath, Path.GetFileName(filePath))
                If Not filePath.StartsWith(strFolderPath) AndAlso Not File.Exists(keptPath) Then File.Move(filePath, keptPath)

        End Select

        'Apaga o ficheiro original apos converter, (caso nao seja formato PDF nem esteja na pasta raiz, apenas para evitar redundância no final do Ficheiro)
        If Not fileExtension = ".pdf" And (Not filePath.StartsWith(strFolderPath)) Then File.Delete(filePath)

    End Sub

    ''' <summary>
    ''' Writes strFolderPath\name.pdf: the image fitted to one A4 page.
    ''' </summary>
    Private Sub ConvertImageToPDF(filePath As String, strFolderPath As String)
        Dim pngBytes As New MemoryStream()
        Using imageStream As New FileStream(filePath, FileMode.Open, FileAccess.Read)
            Using picture As System.Drawing.Image = System.Drawing.Image.FromStream(imageStream)
                picture.Save(pngBytes, System.Drawing.Imaging.ImageFormat.Png)
            End Using
        End Using

        Dim document As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
        Using output As New FileStream(Path.Combine(strFolderPath, Path.GetFileNameWithoutExtension(filePath) & ".pdf"), FileMode.Create)
            iTextSharp.text.pdf.PdfWriter.GetInstance(document, output)
            document.Open()
            Dim image As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(pngBytes.ToArray())
            image.ScaleToFit(document.PageSize.Width - document.LeftMargin - document.RightMargin, document.PageSize.Height - document.TopMargin - document.BottomMargin)
            document.Add(image)
            document.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Converts every file of an extracted tree, subfolders included.
    ''' </summary>
    Private Sub ProcessDirectory(directoryPath As String, strFolderPath As String, i As Integer, j As Integer, ByRef Counter As Integer)
        For Each filePath As String In Directory.GetFiles(directoryPath, "*", SearchOption.AllDirectories)
            ConvertFileToPDF(filePath, strFolderPath, i, j, Counter)
        Next
    End Sub

End Class
