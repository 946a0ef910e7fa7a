' Exports the e-mails selected in Outlook to PDF and delivers the result. SaveAndMergeEmails
' empties the export folder, has ConvertEmailToPDF render each mail body through Word with a
' header built from the form's fields, and saves and converts attachments that are not already
' shown inside the body. It then either copies the PDFs to the output folder or has MergePDFs join
' them with qpdf. After a merge, MergePDFs prints or e-mails the file as the radio buttons choose,
' adds one to today's count in a per-day log and marks the first selected mail read and completed.
' DisplayLast15DaysCount reads that log back, and Executefull attaches the merged PDF to
' lastProcessedEmail, which a run of SaveAndMergeEmails must have set first.
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Header
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class frmPesquisaN
    Inherits System.Windows.Forms.Form

    ' The last e-mail exported, to which Executefull attaches the merged PDF.
    Private lastProcessedEmail As Outlook.MailItem

    ''' <summary>
    ''' Drives a whole export run. Files are numbered so that names sort with the e-mail bodies
    ''' ("1-Email000.pdf", "1-Email001.pdf", ...) ahead of the attachment files, which start with
    ''' "2-".
    ''' </summary>
    Private Sub SaveAndMergeEmails()

        ' The header texts are copied into form-level fields before any conversion starts.
        strHeaderUnidadeComarca = txtStrHeaderUnidadeComarca.Text
        strHeaderUnidadeNucleo = txtStrHeaderUnidadeNucleo.Text
        strHeaderUnidadeseccao = txtStrHeaderUnidadeseccao.Text

        Dim folderPath As String = txtStrHeaderExport.Text
        Dim outputFolderPath As String = txtStrHeaderOutput.Text
        ' Emptying an existing export folder keeps PDFs from an earlier run out of this run's
        ' merge or copy.
        If Directory.Exists(folderPath) Then
            DeleteFolderContents()
        End If
        ' The qpdf folder text is joined to the file name with no separator, so it must end with
        ' one.
        Dim qpdfPath As String = txtStrHeaderQpdf.Text + "qpdf.exe"

        Dim outlookApp As Object
        outlookApp = CreateObject("Outlook.Application")
        Dim allSelectedEmails As Outlook.Selection = CType(outlookApp.ActiveExplorer, Outlook.Explorer).Selection
        ' Stops before any folder is created or the progress window is shown when nothing is
        ' selected.
        If allSelectedEmails.Count = 0 Then
            MsgBox("Selecione 1 email para exportar", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim AttachmentNumber As Integer = 0
        Dim EmailNumber As Integer = 0
        Dim currentAttachment As Outlook.Attachment
        Dim currentAttachmentNumber As Integer = 0

        If Not Directory.Exists(folderPath) Then
            Directory.CreateDirectory(folderPath)
        End If
        If Not Directory.Exists(outputFolderPath) Then
            Directory.CreateDirectory(outputFolderPath)
        End If
        Dim MyForm As New ProgressForm

        MyForm.ProgressBar1.Value = 0
        MyForm.LabelNumberFile.Visible = True
        MyForm.ProgressBar1.Minimum = 0

        MyForm.LabelNumberFile.Text = ""


        ' A first pass over the selection counts every attachment of every mail, which sets the
        ' progress bar's maximum before any file is written.
        Dim totalAttachments As Integer = 0

        For Each item In outlookApp.ActiveExplorer.Selection
            If TypeOf item Is Outlook.MailItem Then
                Dim mail As Outlook.MailItem = CType(item, Outlook.MailItem)
                For Each attachment As Outlook.Attachment In mail.Attachments
                    totalAttachments += 1
                Next
            End If
        Next

        MyForm.ProgressBar1.Maximum = totalAttachments
        MyForm.LabelNumberFile.Visible = True

        MyForm.LabelNumberFile.Text = "Exportando... 0" & "/" & MyForm.ProgressBar1.Maximum
        MyForm.Show()


        MyForm.ProgressBar1.PerformStep()



        ' Second pass does the work. Non-mail items such as meeting requests are skipped in both
        ' passes, so the two counts stay in step.
        For Each item In outlookApp.ActiveExplorer.Selection
            If TypeOf item Is Outlook.MailItem Then
                Dim mail As Outlook.MailItem = CType(item, Outlook.MailItem)
                ' Overwritten on each mail, so after the loop it holds the last mail in selection
                ' order, which Executefull uses.
                lastProcessedEmail = mail
                ' A mail with an empty body produces no body PDF, but its attachments are still
                ' exported.
                If Not String.IsNullOrEmpty(mail.Body) Then
                    ConvertEmailToPDF(mail, folderPath + "\" + "1-Email" + EmailNumber.ToString("000") + ".pdf")
                End If

                For Each currentAttachment In mail.Attachments
                    ' Stays empty unless the attachment has a content-ID, which marks an inline
                    ' (embedded) attachment.
                    Dim cid As String = ""
                    Try
                        cid = currentAttachment.PropertyAccessor.GetProperty("http://schemas.microsoft.com/mapi/proptag/0x3712001F")
                    Catch ex As COMException
                        ' An ordinary attachment has no content-ID property, and reading it raises an error.
                    End Try
                    ' The running AttachmentNumber keeps names unique across all mails, so two
                    ' attachments with the same file name do not overwrite each other.
                    Dim savePath As String = folderPath & "\" & "2-" & EmailNumber.ToString("") & "Att" & currentAttachmentNumber.ToString("000") & "_2-" & AttachmentNumber & "-" & Path.GetFileName(currentAttachment.FileName)

                    ' Counted before the inline check, so skipped attachments still move the
                    ' progress bar and its value tracks totalAttachments.
                    AttachmentNumber += 1

                    ' An inline attachment whose "cid:" reference appears in the HTML body is
                    ' already part of the rendered body PDF, so it is not saved again. One with a
                    ' content-ID that the body never references is exported like an ordinary
                    ' attachment.
                    If cid <> "" Then
                        If InStr(item.HTMLBody, "cid:" & cid) = 0 Then
                            currentAttachment.SaveAsFile(savePath)
                            ConvertFileToPDF(savePath, folderPath, EmailNumber, currentAttachmentNumber, AttachmentNumber)
                        End If
                    Else
                        currentAttachment.SaveAsFile(savePath)
                        ConvertFileToPDF(savePath, folderPath, 0, 0, 0)
                        ' Only ordinary attachments advance currentAttachmentNumber, which feeds
                        ' the "Att000" part of later file names.
                        currentAttachmentNumber += 1
                    End If
                    MyForm.ProgressBar1.Value = AttachmentNumber
                    MyForm.LabelNumberFile.Text = "Exportando... " & MyForm.ProgressBar1.Value & "/" & MyForm.ProgressBar1.Maximum
                    MyForm.LabelNumberFile.Refresh()
                    MyForm.ProgressBar1.PerformStep()
                Next
                EmailNumber += 1
            End If
        Next

        ' With merging skipped, each PDF is copied to the output folder, overwriting files of the
        ' same name. No print, e-mail, log entry or flag follows, because those steps live in
        ' MergePDFs.
        If chkSkipMergePDF.Checked Then
            For Each pdfFile As String In Directory.GetFiles(folderPath, "*.pdf")
                Dim destFile As String = Path.Combine(outputFolderPath, Path.GetFileName(pdfFile))
                File.Copy(pdfFile, destFile, True)
            Next
        Else
            MergePDFs(qpdfPath, folderPath, outputFolderPath)
        End If

        MoveAudioVideoFiles(folderPath, outputFolderPath)

        MyForm.ProgressBar1.Value = MyForm.ProgressBar1.Maximum
        MyForm.LabelNumberFile.Text = "Completo!"
        MyForm.LabelNumberFile.Refresh()

        MyForm.ProgressBar1.PerformStep()

        ' Leaves "Completo!" on screen for two seconds. This blocks the form's thread, so the UI
        ' does not respond during the wait.
        Threading.Thread.Sleep(2000)
        MyForm.Close()
    End Sub


    ''' <summary>
    ''' Shrinks oversized pictures to fit the printable area. That area is the page minus its
    ''' margins (and the gutter for width) and a further 50 points.
    ''' </summary>
    Private Sub ResizeImages(Document As Microsoft.Office.Interop.Word.Document)

        Dim PageHeight As Double = (Document.PageSetup.PageHeight - (Document.PageSetup.TopMargin + Document.PageSetup.BottomMargin + 50))
        Dim PageWidth As Double = (Document.PageSetup.PageWidth - (Document.PageSetup.LeftMargin + Document.PageSetup.RightMargin + Document.PageSetup.Gutter + 50))
        ' Word collections are 1-based, so the loop runs from 1 to Count.
        For InlineShapeCount As Integer = 1 To Document.InlineShapes.Count
            If Document.InlineShapes(InlineShapeCount).Type = Microsoft.Office.Interop.Word.WdInlineShapeType. _
            wdInlineShapePicture Or Document.InlineShapes(InlineShapeCount).Type = Microsoft.Office.Interop.Word.WdInlineShapeType.wdInlineShapeLinkedPicture Then
                Dim InlineShape As Microsoft.Office.Interop.Word.InlineShape = Document.InlineShapes(InlineShapeCount)

                ' Example: a picture 600 wide and 300 high in a 400 by 600 area gives a width
                ' ratio of 0.667 and a height ratio of 2. Only the width is set (to 400), and with
                ' the aspect ratio locked the height follows to 200. Scaling by the smaller ratio
                ' keeps both sides within the area.
                If InlineShape.Width > PageWidth Or InlineShape.Height > PageHeight Then
                    InlineShape.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue
                    Dim PictureWidthRatio As Double = PageWidth / InlineShape.Width
                    Dim PictureHeightRatio As Double = PageHeight / InlineShape.Height

                    If PictureWidthRatio < PictureHeightRatio Then
                        InlineShape.Width = InlineShape.Width * PictureWidthRatio
                    Else
                        InlineShape.Height = InlineShape.Height * PictureHeightRatio
                    End If
                End If

            End If
        Next
    End Sub


    ''' <summary>
    ''' Renders one mail as a PDF at outputPath. The mail is saved as MHTML, opened in a fresh Word
    ''' instance, has its pictures fitted and its first section's header replaced, and is then
    ''' exported. The .mht file is left in the export folder, but only *.pdf files are merged or
    ''' copied later.
    ''' </summary>
    Public Sub ConvertEmailToPDF(ByVal mail As Outlook.MailItem, ByVal outputPath As String)

        ' Save the email as MHT (Web Archive, single file)
        Dim tempFilePath As String = outputPath.Replace(".pdf", ".mht")
        mail.SaveAs(tempFilePath, Outlook.OlSaveAsType.olMHTML)

        Dim wordApp As Word.Application = New Word.Application()
        Dim wordDocs As Word.Documents = wordApp.Documents

        Dim wordDoc As Microsoft.Office.Interop.Word.Document = wordDocs.Open(tempFilePath)
        ResizeImages(wordDoc)
        ' Only the primary header of the first section is cleared and rewritten. Its old content
        ' is deleted so the mail's own header does not mix with the generated one.
        Dim header As Word.HeaderFooter = wordDoc.Sections.Item(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary)
        header.Range.Delete()


        ' The NUIPC line appears only when the details box is not empty, and it is upper-cased.
        Dim NUIPCValue As String = txtResultDetails.Text
        Dim NUIPCText As String
        If Not String.IsNullOrEmpty(NUIPCValue) Then
            NUIPCText = "NUIPC: " & NUIPCValue.ToUpper
        Else
            NUIPCText = ""
        End If
        Dim UnidadeComarca As String = txtStrHeaderUnidadeComarca.Text
        Dim UnidadeNucleo As String = txtStrHeaderUnidadeNucleo.Text
        Dim UnidadeSeccao As String = txtStrHeaderUnidadeseccao.Text

        Dim Magistrado As String = txtMagistrado.Text
        Dim UnidadeOrganica As String = txtUnidadeOrganica.Text
        Dim AreaProcessual As String = txtAreaProcessual.Text
        Dim Apresentante As String = txtApresentante.Text
        Dim Observacoes As String = txtObservacoes.Text

        Dim emailUsername As String = (New Outlook.Application()).Session.Accounts(1).DisplayName

        ' Get the currently logged-in Windows username
        Dim windowsUsername As String = Environment.UserName

        ' Construct the header text
        Dim headerText As New StringBuilder()

        If chkEnableHeader.Checked Then
            ' Adds a paragraph with a bottom border at the top of the header. Collapsing the range
            ' to its end afterwards makes the text go in after that paragraph.
            header.Range.Paragraphs.Add(header.Range).Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle

            Dim headerRange As Word.Range = header.Range
            headerRange.Collapse(Word.WdCollapseDirection.wdCollapseEnd)

            ' First header line: comarca, núcleo and secção, each only if its box is ticked and
            ' its text is not empty. " - " goes only between parts that are present. Example: "A",
            ' an empty núcleo and "C" give "A - C".
            If chkDisplayUnidadeComarca.Checked Then
                If Not String.IsNullOrEmpty(UnidadeComarca) Then
                    headerText.Append(UnidadeComarca)
                End If
            End If

            If chkDisplayUnidadeNucleo.Checked Then
                If Not String.IsNullOrEmpty(UnidadeNucleo) Then
                    If Not String.IsNullOrEmpty(headerText.ToString) Then
                        headerText.Append(" - ")
                    End If
                    headerText.Append(UnidadeNucleo)
                End If
            End If
            If chkDisplayUnidadeseccao.Checked Then
                If Not String.IsNullOrEmpty(UnidadeSeccao) Then
                    If Not String.IsNullOrEmpty(headerText.ToString) Then
                        headerText.Append(" - ")
                    End If
                    headerText.Append(UnidadeSeccao)
                End If
            End If

            ' Second line: the procedural area followed by " - ", then the upper-cased Windows
            ' user name, then the registration date. The " - " before the date is added only when
            ' the user name is shown and is not empty.
            headerText.AppendLine()
            If chktxtAreaProcessual.Checked Then
                If Not String.IsNullOrEmpty(AreaProcessual) Then
                    headerText.Append(AreaProcessual + " - ")
                End If
            End If
            If chkDisplayUserName.Checked Then
                If Not String.IsNullOrEmpty(windowsUsername) Then
                    headerText.Append(windowsUsername.ToUpper)

                End If
            End If
            If chkDisplayDataRegisto.Checked Then
                If chkDisplayUserName.Checked Then
                    If Not String.IsNullOrEmpty(windowsUsername) Then
                        headerText.Append(" - ")
                    End If
                End If
                headerText.Append("Data Registo: " + DateTime.Now.ToString("dd-MM-yyyy"))
            End If
            If chktxtApresentante.Checked Then
                If Not String.IsNullOrEmpty(Apresentante) Then
                    headerText.AppendLine()
                    headerText.Append("Apresentante: " + Apresentante)
                End If
            End If
            ' Magistrado and unidade orgânica share a line when both are present, joined by " - ".
            ' Otherwise the unidade orgânica starts its own line.
            Dim addLineBreak As Boolean = False
            If chktxtMagistrado.Checked Then
                If Not String.IsNullOrEmpty(Magistrado) Then
                    headerText.AppendLine()
                    headerText.Append("Magistrado: " + Magistrado)
                    addLineBreak = True
                End If
            End If

            If chktxtUnidadeOrganica.Checked Then
                If Not String.IsNullOrEmpty(UnidadeOrganica) Then
                    If addLineBreak Then
                        headerText.Append(" - ")
                    Else
                        headerText.AppendLine()
                    End If
                    headerText.Append(UnidadeOrganica)
                End If
            End If
            ' Last line: observations followed by " - ", the NUIPC text, and the reference. The "
            ' - " before "Referência" appears only when the NUIPC is shown and is not empty.
            headerText.AppendLine()
            If chktxtObservacoes.Checked Then
                If Not String.IsNullOrEmpty(Observacoes) Then
                    headerText.Append(Observacoes + " - ")
                End If
            End If
            If chkDisplayNuipcText.Checked Then
                If Not String.IsNullOrEmpty(NUIPCText) Then
                    headerText.Append(NUIPCText)
                End If
            End If
            If chkDisplayReferencia.Checked Then
                If Not String.IsNullOrEmpty(nstrHeaderText) Then
                    If chkDisplayNuipcText.Checked Then
                        If Not String.IsNullOrEmpty(NUIPCText) Then
                            headerText.Append(" - ")
                        End If
                    End If
                    headerText.Append("Referência: " + nstrHeaderText)
                End If
            End If

            ' Insert the header text above the original email content
            headerRange.InsertAfter(headerText.ToString())
            ' The range is collapsed again so the closing bordered paragraph goes after the
            ' inserted text.
            headerRange.Collapse(Word.WdCollapseDirection.wdCollapseEnd)

            ' Add a bottom border to the last paragraph of the header text
            headerRange.Paragraphs.Add(headerRange).Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleSingle


        End If

        ' One record per converted mail: timestamp, upper-cased NUIPC, reference and subject,
        ' joined with commas. It is written whether or not the header is enabled.
        Dim headerinfo As String = DateTime.Now.ToString("dd-MM-yyyy HH:mm") + "," + NUIPCValue.ToUpper + "," + nstrHeaderText + "," + mail.Subject

        Dim FileHeaderInfo As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OJTools", "ExportarEmails", "config", "registo.txt")

        File.AppendAllText(FileHeaderInfo, headerinfo + Environment.NewLine)
        ' Keeps the register at its newest 100 lines.
        LimitLinesInFile(FileHeaderInfo, 100)


        ' Set the font properties for the header
        With header.Range.Font
            .Name = "Tahoma"
            .Size = 10
            .Bold = False
            .Italic = False
            .Color = Microsoft.Office.Interop.Word.WdColor.wdColorBlack
            .AllCaps = False
            .StrikeThrough = False
            .Superscript = False
            .Subscript = False
            .Spacing = 0
            .Scaling = 100
        End With

        ' Set paragraph properties for the header
        With header.Range.ParagraphFormat
            .Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            .KeepTogether = True
            .KeepWithNext = False
            .PageBreakBefore = True
            .WidowControl = True
            .TabStops.ClearAll()
        End With


        ' Save the Word document as PDF
        wordDoc.ExportAsFixedFormat(outputPath, Word.WdExportFormat.wdExportFormatPDF)
        ' Closing without saving leaves the .mht file unchanged, so the resized pictures and the
        ' new header exist only in the PDF.
        wordDoc.Close(False)
        wordApp.Quit()

    End Sub

    ''' <summary>
    ''' Joins every PDF in the export folder into one file named after the cleaned reference text.
    ''' On success it delivers the file, updates the daily log and flags the mail. If the merge
    ''' wrote no file, it stops before any of those steps.
    ''' </summary>
    Private Sub MergePDFs(ByVal qpdfPath As String, ByVal folderPath As String, ByVal outputFolderPath As String)

        ' Construct the output file path
        Dim strFileName As String = CleanFileName(nstrHeaderText) + ".pdf"

        ' Ensure the directories exist
        If Not Directory.Exists(folderPath) Then Directory.CreateDirectory(folderPath)
        If Not Directory.Exists(outputFolderPath) Then Directory.CreateDirectory(outputFolderPath)

        ' Construct the arguments for qpdf
        Dim arguments As String = $"""{qpdfPath}"" --empty --pages ""{folderPath}*.pdf"" -- ""{outputFolderPath}{strFileName}"""

        ' Execute the qpdf command and wait for it, so the merged PDF is whole before it is used
        Shell(arguments, AppWinStyle.Hide, True)

        Dim pdfFilePath As String = Path.Combine(outputFolderPath, strFileName)
        ' A failed merge (a damaged PDF, say) writes nothing: it is neither printed, shared nor counted.
        If Not File.Exists(pdfFilePath) Then
            MsgBox("Erro: " & pdfFilePath & " não foi criado", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The merged file name is put on the clipboard for pasting elsewhere.
        Clipboard.SetText(strFileName)
        ' Print only, print and e-mail, or e-mail only. With none of the three buttons checked,
        ' the file is just left in the output folder.
        If rdoPrint.Checked Then
            PrintPDF(pdfFilePath)
        ElseIf rdoEmail.Checked Then
            PrintPDF(pdfFilePath)
            EmailPDF(pdfFilePath, nstrHeaderText)
        ElseIf rdoEmail1.Checked Then
            EmailPDF(pdfFilePath, nstrHeaderText)
        End If


        ' Each line of this log has the form "yyyy/MM/dd - count". DisplayLast15DaysCount reads
        ' the log from the fixed config folder under My Documents, so its figures come from this
        ' file only when txtStrHeaderLog names that folder with a trailing separator.
        Dim logFilePath As String = txtStrHeaderLog.Text & "log.txt"


        ' Get the current date in the format YYYY/MM/DD
        Dim currentDate As String = DateTime.Now.ToString("yyyy/MM/dd")

        ' Check if the log file exists, if not, create it with the first line
        If Not File.Exists(logFilePath) Then
            Using writer As New StreamWriter(logFilePath)
                writer.WriteLine($"{currentDate} - 1")
            End Using
        Else
            ' If the log file exists, read its content
            Dim lines As String() = File.ReadAllText(logFilePath).Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim dateExists As Boolean = False

            ' Update the existing date or add a new date entry
            Using writer As New StreamWriter(logFilePath)
                For Each line As String In lines
                    If Not Trim(line) = "" Then
                        If line.StartsWith(currentDate) Then
                            ' The ten date characters and " - " take up indexes 0 to 12, so the
                            ' count starts at index 13. A line with a count of 4 is rewritten with
                            ' 5.
                            Dim currentCount As Integer = Integer.Parse(line.Substring(13))
                            writer.WriteLine($"{currentDate} - {currentCount + 1}")
                            dateExists = True
                        Else
                            writer.WriteLine(line)
                        End If
                    End If

                Next

                ' If the date entry doesn't exist, add it with the count as 1
                If Not dateExists Then
                    writer.WriteLine($"{currentDate} - 1")
                End If
            End Using
        End If
        ' Runs only after a successful merge, so a failed merge leaves the mail unread and
        ' unflagged.
        MarkAsReadAndFlagCompleted()


    End Sub

    ' Modify the EmailPDF method to accept the header text
    Private Sub EmailPDF(ByVal pdfFilePath As String, ByVal emailSubject As String)
        ' Sends the merged PDF to the group address from the form, with the reference text as the
        ' subject, through late-bound Outlook calls.
        Dim objOutlook As Object = Nothing
        Dim objMail As Object = Nothing

        ' Get other info
        Dim Magistrado As String = txtMagistrado.Text
        Dim UnidadeOrganica As String = txtUnidadeOrganica.Text
        Dim AreaProcessual As String = txtAreaProcessual.Text
        Dim Apresentante As String = txtApresentante.Text
        Dim Observacoes As String = txtObservacoes.Text

        ' Other variables
        strGroupEmail = txtstrGroupEmail.Text

        Try


            ' Create Outlook application and mail item objects
            objOutlook = CreateObject("Outlook.Application")
            objMail = objOutlook.CreateItem(Outlook.OlItemType.olMailItem)

            With objMail
                .To = strGroupEmail
                ' The subject and body always contain the " - " separators, even when the area or
                ' the presenting party is empty.
                .Subject = emailSubject & " - " & AreaProcessual & " - " & Apresentante
                .Body = AreaProcessual & " - " & Apresentante & " - " & Observacoes
                .Attachments.Add(pdfFilePath)
                ' Send is called directly, so the mail goes out without being shown. Any failure
                ' is reported in a message box, and the COM objects are released in either case.
                .Send()
            End With


        Catch ex As Exception
            MessageBox.Show("An error occurred while trying to send the email: " & ex.Message)
        Finally
            If Not objMail Is Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(objMail)
            If Not objOutlook Is Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(objOutlook)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the PDF to whatever program the system has registered for the "print" verb on PDF
    ''' files. It does not wait for printing to finish, and a failure to start is reported in a
    ''' message box.
    ''' </summary>
    Private Sub PrintPDF(ByVal pdfFilePath As String)
        Try
            ' Create a new ProcessStartInfo object
            Dim psi As New ProcessStartInfo()

            ' Set the Verb property to "print" to print the PDF
            psi.Verb = "print"

            ' Set the FileName property to the path to the PDF file
            psi.FileName = pdfFilePath

            ' Set UseShellExecute to true to use the shell to open the PDF file
            psi.UseShellExecute = True

            ' Set WindowStyle to Hidden to hide the process window while printing
            psi.WindowStyle = ProcessWindowStyle.Hidden

            ' Create and start the print process
            Dim printProcess As New Process()
            printProcess.StartInfo = psi
            printProcess.Start()

        Catch ex As Exception
            MessageBox.Show("An error occurred while trying to print the PDF: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the 15-day summary shown in Label12. For each day from 14 days ago up to today, it
    ''' shows the count found in the log, or 0 when no line matches.
    ''' </summary>
    Private Sub DisplayLast15DaysCount()
        Dim logFilePath As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OJTools", "ExportarEmails", "config", "log.txt")

        ' Check if the log file exists, if not, create it
        If Not File.Exists(logFilePath) Then
            ' Creates an empty log on first use, so reading the file below cannot fail because the
            ' file is missing.
            File.Create(logFilePath).Close()
        End If

        ' Load the log file content
        Dim logContent As String = GetFileContent(logFilePath)

        ' Initialize labelText with a title and column headers
        Dim labelText As String = "Estatistica ultimos 15 dias" & vbCrLf & vbCrLf &
                              "Data - " & vbTab & "Numero de Emails Tratados" & vbCrLf & vbCrLf

        ' Determine the date range
        Dim endDate As Date = Date.Today
        ' Fourteen days back plus today makes 15 days in the inclusive loop below.
        Dim startDate As Date = DateAdd("d", -14, endDate)

        ' Split log content into lines
        Dim lines() As String = logContent.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        Dim currentDate As Date
        Dim count As Long
        Dim line As String

        ' Loop through each day in the range
        currentDate = startDate
        Do While currentDate <= endDate
            count = 0

            ' Find the count for the current date
            For Each line In lines
                ' Each non-blank line must start with a date that DateValue can read in its first
                ' ten characters. The first matching line wins.
                If Not Trim(line) = "" AndAlso DateValue(Strings.Left(line, 10)) = currentDate Then
                    ' Mid is 1-based, so position 13 is the space before the count. Val skips that
                    ' space and reads the number, giving 5 for "... - 5".
                    count = Val(Mid(line, 13))
                    Exit For
                End If
            Next

            ' Append the date and count to labelText with spacing between entries
            labelText = labelText & Format(currentDate, "yyyy/MM/dd") & " - " & vbTab & count & vbCrLf & vbCrLf
            currentDate = currentDate.AddDays(1)
        Loop

        ' Set the LabelText property
        Label12.Text = labelText
    End Sub


    Private Function GetFileContent(logFilePath As String) As String
        ' Reads the content of the log file
        Return System.IO.File.ReadAllText(logFilePath)

    End Function


    ''' <summary>
    ''' Acts only on the first item of the current Outlook selection. Other selected mails are left
    ''' unread and unflagged.
    ''' </summary>
    Private Sub MarkAsReadAndFlagCompleted()
        Dim outlookApp As Object = CreateObject("Outlook.Application")
        Dim currentExplorer As Outlook.Explorer = outlookApp.ActiveExplorer
        Dim selection As Outlook.Selection = currentExplorer.Selection
        Dim item As Object = selection.Item(1)

        If Not item Is Nothing Then
            If TypeOf item Is Outlook.MailItem Then
                Dim mail As Outlook.MailItem = CType(item, Outlook.MailItem)
                ' Mark as read
                mail.UnRead = False
                ' Flag as Completed
                mail.FlagStatus = Outlook.OlFlagStatus.olFlagComplete
                ' Saving is needed for the read state and the completed flag to stay on the item.
                mail.Save()
            Else
                MsgBox("Please select a mail item.", vbExclamation)
            End If
        Else
            MsgBox("No item selected.", vbExclamation)
        End If

        ' Clean up
        item = Nothing
    End Sub


    ''' <summary>
    ''' Empties the export folder: its files and its subfolders.
    ''' </summary>
    Private Sub DeleteFolderContents()
        ' Works from the export folder text box directly, and keeps the folder itself.
        For Each filePath As String In Directory.GetFiles(txtStrHeaderExport.Text)
            File.Delete(filePath)
        Next
        For Each subFolder As String In Directory.GetDirectories(txtStrHeaderExport.Text)
            Directory.Delete(subFolder, True)
        Next
    End Sub

    ''' <summary>
    ''' Keeps only the newest maxLines lines, the last ones of the file.
    ''' </summary>
    Private Sub LimitLinesInFile(filePath As String, maxLines As Integer)
        Dim lines As String() = File.ReadAllLines(filePath)
        If lines.Length > maxLines Then
            ' Example: with 105 lines and maxLines 100, the first 5 are skipped and the newest 100
            ' are written back.
            File.WriteAllLines(filePath, lines.Skip(lines.Length - maxLines))
        End If
    End Sub

    ''' <summary>
    ''' Attaches the merged PDF written by MergePDFs, if the merge wrote it, to the last exported
    ''' e-mail and saves it.
    ''' </summary>
    Private Sub Executefull()
        ' Rebuilds the same path MergePDFs writes, so the output folder text must end with a
        ' separator and the reference text must not have changed since the merge.
        Dim pdfFilePath As String = txtStrHeaderOutput.Text & CleanFileName(nstrHeaderText) & ".pdf"
        ' Does nothing before any export has set lastProcessedEmail, or when no merged file
        ' exists, for example after a copy-only run.
        If lastProcessedEmail Is Nothing OrElse Not File.Exists(pdfFilePath) Then Exit Sub
        lastProcessedEmail.Attachments.Add(pdfFilePath)
        lastProcessedEmail.Save()
    End Sub

End Class
