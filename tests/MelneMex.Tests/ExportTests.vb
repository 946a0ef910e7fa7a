Imports MimeKit
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class ExportTests
    ''' <summary>
    ''' Formatted as yyyy/MM/dd to match the date part of each "date - count" line in log.txt, so
    ''' the tests can seed the daily counters and check them.
    ''' </summary>
    Private Shared ReadOnly Today As String = DateTime.Now.ToString("yyyy/MM/dd")
    Private Shared ReadOnly Yesterday As String = DateTime.Now.AddDays(-1).ToString("yyyy/MM/dd")
    ''' <summary>
    ''' The merged PDF is named after the reference typed into the form, and every merging test
    ''' looks for it here.
    ''' </summary>
    Private Shared ReadOnly Merged As String = Path.Combine(OutputFolder, "123456789.pdf")

    Private Shared Function MailWithNote() As BodyBuilder
        ' A plain-text body that carries the reference, plus one text attachment, so a merge gives
        ' two pages: the mail and the note.
        Dim body As New BodyBuilder With {.TextBody = "Bom dia," & vbLf & "Referência: 123456789"}
        body.Attachments.Add("nota.txt", System.Text.Encoding.UTF8.GetBytes("nota de texto"))
        Return body
    End Function

    ''' <summary>The mail scanned by Exportar-Email, with the reference and the central section's data filled in.</summary>
    Private Shared Function ScannedForm(body As BodyBuilder) As frmPesquisaN
        WriteMail("caso", "Processo 123/24.5PBLRS", body)
        SelectMails("caso")
        Dim form = ExportarEmail()
        ' The reference typed here names the merged file and ends the header's last line. The
        ' other fields feed the magistrate line and the address the share mode sends to.
        form.txtnstrHeaderText.Text = "123456789"
        form.txtMagistrado.Text = "Dra. Ana Sousa"
        form.txtUnidadeOrganica.Text = "DIAP Loures"
        form.txtstrGroupEmail.Text = "grupo@justica.example"
        Return form
    End Function

    Private Shared Function Image(width As Integer, height As Integer) As Byte()
        Dim png As New MemoryStream()
        ' A blank bitmap saved as PNG. The tests use only its pixel size.
        Using picture As New Drawing.Bitmap(width, height)
            picture.Save(png, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return png.ToArray()
    End Function

    <Fact>
    Public Sub ExportarRegistarMergesTheMailAndAttachmentsIntoOnePdf()
        TestHost.Reset()
        ' Yesterday's count must stay 3 and today's must go from 4 to 5, so the export adds one to
        ' the current day's line only.
        File.WriteAllLines(Path.Combine(ConfigFolder, "log.txt"), {Yesterday & " - 3", Today & " - 4"})
        Dim form = ScannedForm(MailWithNote())

        ClickOn(form.btnExecute)

        ' The test waits for the merged file instead of reading it right after the click, and the
        ' assertion fails if the file does not appear in time.
        Assert.True(PumpUntil(Function() File.Exists(Merged), 10))
        Assert.Equal(2, PageCount(Merged))
        Dim lines = PdfLines(Merged)
        ' The first page opens with four header lines in this order: court and unit, the
        ' upper-cased user name with today's date, magistrate and unit, then the NUIPC from the
        ' subject with the reference.
        Assert.Equal("Comarca Lisboa Norte - Nucleo Loures - Unidade Central(MP)", lines(0))
        Assert.Equal(Environment.UserName.ToUpper() & " - Data Registo: " & DateTime.Now.ToString("dd-MM-yyyy"), lines(1))
        Assert.Equal("Magistrado: Dra. Ana Sousa - DIAP Loures", lines(2))
        Assert.Equal("NUIPC: 123/24.5PBLRS - Referência: 123456789", lines(3))
        Assert.Contains("nota de texto", lines)
        Assert.Equal({Yesterday & " - 3", Today & " - 5"}, File.ReadAllLines(Path.Combine(ConfigFolder, "log.txt")))
        ' The last registry line ends with the NUIPC, the reference and the subject, separated by
        ' commas.
        Assert.EndsWith(",123/24.5PBLRS,123456789,Processo 123/24.5PBLRS", File.ReadAllLines(Path.Combine(ConfigFolder, "registo.txt")).Last())
        Dim mail = Outlook.Application.OpenMailbox(Mailbox).Single()
        ' A successful export marks the mail read and its flag complete. The failing merge below
        ' checks the opposite.
        Assert.False(mail.UnRead)
        Assert.Equal(Outlook.OlFlagStatus.olFlagComplete, mail.FlagStatus)
        ' No print or share option was chosen, so the saved option is DontPrint.
        Assert.Equal("DontPrint", File.ReadAllText(Path.Combine(Home, "AlreVo", "ExportarEmails", "config", "SelectedOption.txt")))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExportarEAnexarAttachesTheMergedPdfToTheMail()
        TestHost.Reset()
        ' Only yesterday's line exists, so today starts a new line at 1 instead of adding to
        ' yesterday's 3.
        File.WriteAllLines(Path.Combine(ConfigFolder, "log.txt"), {Yesterday & " - 3"})
        Dim form = ScannedForm(MailWithNote())

        ClickOn(form.btnExecutefull)

        Dim mail = Outlook.Application.OpenMailbox(Mailbox).Single()
        ' The merged PDF is added after the mail's existing attachment, and nota.txt stays first.
        Assert.Equal({"nota.txt", "123456789.pdf"}, mail.Attachments.Cast(Of Outlook.Attachment)().Select(Function(a) a.FileName).ToArray())
        Assert.Equal({Yesterday & " - 3", Today & " - 1"}, File.ReadAllLines(Path.Combine(ConfigFolder, "log.txt")))
    End Sub

    <Fact>
    Public Sub PrintAndShareModes()
        TestHost.Reset()
        Dim form = ScannedForm(MailWithNote())
        form.rdoPrint.Checked = True
        ClickOn(form.btnExecute)
        ' Printing is attempted: print.log gets the print command with the PDF's full path, and
        ' the print error message is still shown.
        Assert.NotNull(Message("An error occurred while trying to print the PDF"))
        Assert.Equal("print " & ExportFolder & "\123456789.pdf", File.ReadAllLines(Path.Combine(Home, "print.log")).Single())

        ' Registar / Partilhar: sent to the group; Mono's ReleaseComObject then refuses the stand-in.
        form = ScannedForm(MailWithNote())
        form.rdoEmail1.Checked = True
        Assert.Throws(Of ArgumentException)(Sub() ClickOn(form.btnExecute))
        ' The click throws, but the message was already written to the Sent folder, addressed to
        ' the group with the merged PDF as its only attachment.
        Dim sent = MimeMessage.Load(Directory.GetFiles(Path.Combine(Mailbox, "Sent")).Single())
        Assert.Equal("grupo@justica.example", sent.To.ToString())
        Assert.Equal("123456789.pdf", sent.Attachments.Single().ContentDisposition.FileName)
        form.Close()

        ' Registar / Imprimir / Partilhar: printed, then sent.
        Directory.Delete(Path.Combine(Mailbox, "Sent"), True)
        form = ScannedForm(MailWithNote())
        form.rdoEmail.Checked = True
        Assert.Throws(Of ArgumentException)(Sub() ClickOn(form.btnExecute))
        ' The messages collected since the Reset above include the first print error, so the error
        ' from this run brings the count to 2.
        Assert.Equal(2, Messages.Where(Function(m) m.Contains("An error occurred while trying to print the PDF")).Count())
        ' The Sent folder was emptied before this run, so a single file means this mode sent once.
        Assert.Single(Directory.GetFiles(Path.Combine(Mailbox, "Sent")))
    End Sub

    <Fact>
    Public Sub NaoUnirCopiesEachPdf()
        TestHost.Reset()
        Dim form = ScannedForm(MailWithNote())
        form.chkSkipMergePDF.Checked = True

        ClickOn(form.btnExecute)

        ' Without merging, each PDF keeps its own name in the output folder. Sorting makes the
        ' check independent of the order in which the directory lists files.
        Assert.Equal({"1-Email000.pdf", "2-0Att000_2-0-nota.pdf"}, Directory.GetFiles(OutputFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
    End Sub

    <Fact>
    Public Sub AttachmentsAreConvertedByType()
        TestHost.Reset()
        ' The HTML body shows a logo inline by content id, and the checks below expect it not to
        ' be exported as an attachment.
        Dim body As New BodyBuilder With {.TextBody = "Referência: 123456789", .HtmlBody = "<p>Referência: 123456789</p><img src=""cid:logo1"">"}
        body.LinkedResources.Add("logo.png", Image(40, 40)).ContentId = "logo1"
        body.Attachments.Add("foto.png", Image(640, 480))
        Dim zip As New MemoryStream()
        Using archive As New System.IO.Compression.ZipArchive(zip, System.IO.Compression.ZipArchiveMode.Create, True)
            Using entry = archive.CreateEntry("dentro.pdf").Open()
                entry.Write(PdfWithText("dentro do zip"), 0, PdfWithText("dentro do zip").Length)
            End Using
            Using entry As New StreamWriter(archive.CreateEntry("sub/leia.txt").Open())
                entry.Write("leia-me")
            End Using
            ' Two empty entries: an audio file and a file of unknown type. Neither is converted.
            archive.CreateEntry("sub/musica.mp3").Open().Close()
            archive.CreateEntry("dados.bin").Open().Close()
        End Using
        body.Attachments.Add("pacote.zip", zip.ToArray())
        ' Each file holds only three bytes. The presentation is not converted but named on a page,
        ' and the audio file is copied unconverted.
        body.Attachments.Add("slides.pptx", {1, 2, 3})
        body.Attachments.Add("som.mp3", {1, 2, 3})
        Dim form = ScannedForm(body)

        ClickOn(form.btnExecute)

        Assert.True(PumpUntil(Function() File.Exists(Merged), 10))
        Dim lines = PdfLines(Merged)
        Assert.Equal(5, PageCount(Merged))
        Assert.Contains("dentro do zip", lines)
        Assert.Contains("leia-me", lines)
        Assert.Contains("Apresentação: 2-0Att002_2-3-slides.pptx", lines)
        Assert.Empty(Directory.GetFiles(ExportFolder, "*logo*"))
        ' Audio attached to the mail goes to the output folder unconverted, and a notice about
        ' detected media is shown.
        Assert.True(File.Exists(Path.Combine(OutputFolder, "2-0Att003_2-4-som.mp3")))
        Assert.NotNull(Message("Video/audio detectados"))
        ' Unconverted files from the zip are kept, media with the other media.
        Assert.True(File.Exists(Path.Combine(OutputFolder, "musica.mp3")))
        Assert.True(File.Exists(Path.Combine(ExportFolder, "dados.bin")))

        ' A sheet is exported, then Mono's ReleaseComObject refuses the Excel stand-in.
        body = New BodyBuilder With {.TextBody = "Referência: 123456789"}
        ' The CSV is exported to a PDF in the export folder before the click throws, so its
        ' content can still be read there.
        body.Attachments.Add("contas.csv", System.Text.Encoding.UTF8.GetBytes("conta;valor" & vbLf & "custas;102"))
        form = ScannedForm(body)
        Assert.Throws(Of ArgumentException)(Sub() ClickOn(form.btnExecute))
        Assert.Contains("custas;102", PdfLines(Path.Combine(ExportFolder, "2-0Att000_2-0-contas.pdf")))

        ' So does a message file, whose PDF goes to the export folder whatever its extension's case.
        Dim forwarded As New MimeMessage() With {.Subject = "Encaminhado", .Body = New TextPart("plain") With {.Text = "mensagem encaminhada"}}
        forwarded.From.Add(MailboxAddress.Parse("psp@justica.example"))
        Dim msg As New MemoryStream()
        forwarded.WriteTo(msg)
        body = New BodyBuilder With {.TextBody = "Referência: 123456789"}
        ' The attachment has MIME content and an upper-case extension. The expected PDF keeps the
        ' base name with .pdf in place of .MSG.
        body.Attachments.Add("Encaminhado.MSG", msg.ToArray())
        form = ScannedForm(body)
        Assert.Throws(Of ArgumentException)(Sub() ClickOn(form.btnExecute))
        Assert.Contains("mensagem encaminhada", PdfLines(Path.Combine(ExportFolder, "2-0Att000_2-0-Encaminhado.pdf")))
    End Sub

    <Fact>
    Public Sub MergeIsAwaitedAndAFailedOneIsNeitherSharedNorLogged()
        TestHost.Reset()
        ' A merge that outlasts the two-second pause.
        Dim qpdf = Path.Combine(Home, "AlreVo", "ExportarEmails", "qpdf", "qpdf.exe")
        ' The real qpdf is renamed and replaced by a bash script that sleeps three seconds and
        ' then runs it with the same arguments. This needs bash and chmod, so the test runs only
        ' on a Unix-like system.
        File.Move(qpdf, qpdf & ".real")
        File.WriteAllText(qpdf, "#!/bin/bash" & vbLf & "sleep 3" & vbLf & "exec ""$0.real"" ""$@""" & vbLf)
        Process.Start("chmod", "+x """ & qpdf & """").WaitForExit()
        Dim form = ScannedForm(MailWithNote())
        form.rdoEmail1.Checked = True
        Assert.Throws(Of ArgumentException)(Sub() ClickOn(form.btnExecute))
        Dim sharedPdf = Path.Combine(Home, "partilhado.pdf")
        Using output = File.Create(sharedPdf)
            CType(MimeMessage.Load(Directory.GetFiles(Path.Combine(Mailbox, "Sent")).Single()).Attachments.Single(), MimePart).Content.DecodeTo(output)
        End Using
        ' Two pages in the shared PDF show that the share waited for the slow merge instead of
        ' sending before it finished.
        Assert.Equal(2, PageCount(sharedPdf))

        ' A damaged PDF attachment: qpdf fails, so the mail is neither flagged nor counted.
        TestHost.Reset()
        Dim body = MailWithNote()
        ' Text bytes under a .pdf name make qpdf fail.
        body.Attachments.Add("danificado.pdf", System.Text.Encoding.UTF8.GetBytes("isto nao e um pdf"))
        form = ScannedForm(body)
        ClickOn(form.btnExecute)
        ' The missing-file message is shown, log.txt gets no count, and the mail stays unread.
        Assert.NotNull(Message("123456789.pdf não foi criado"))
        Assert.Empty(File.ReadAllLines(Path.Combine(ConfigFolder, "log.txt")))
        Assert.True(Outlook.Application.OpenMailbox(Mailbox).Single().UnRead)
    End Sub

    <Fact>
    Public Sub HeaderFollowsTheCheckedSettings()
        TestHost.Reset()
        Dim form = ScannedForm(New BodyBuilder With {.TextBody = "Referência: 123456789"})
        form.chkDisplayUnidadeNucleo.Checked = False
        form.chkDisplayUserName.Checked = False
        form.chktxtMagistrado.Checked = False
        form.chkDisplayNuipcText.Checked = False
        ' Set directly because ConvertEmailToPDF is called here without any button click.
        form.nstrHeaderText = "123456789"
        Dim pdf = Path.Combine(Home, "cabecalho.pdf")

        form.ConvertEmailToPDF(Outlook.Application.OpenMailbox(Mailbox).Single(), pdf)

        ' With the nucleus, user name, magistrate and NUIPC boxes cleared, each header line drops
        ' those parts. The first line becomes Comarca Lisboa Norte - Unidade Central(MP), the
        ' second keeps only the date, the third only the unit and the fourth only the reference.
        Assert.Equal({"Comarca Lisboa Norte - Unidade Central(MP)", "Data Registo: " & DateTime.Now.ToString("dd-MM-yyyy"), "DIAP Loures", "Referência: 123456789"}, PdfLines(pdf).Take(4).ToArray())

        form.chkEnableHeader.Checked = False
        form.ConvertEmailToPDF(Outlook.Application.OpenMailbox(Mailbox).Single(), pdf)
        ' With the header off, the PDF starts with the mail text, whose first line gives the
        ' sender.
        Assert.StartsWith("De: ", PdfLines(pdf)(0))
    End Sub

    <Fact>
    Public Sub ResizeImagesFitsPicturesInsideTheMargins()
        TestHost.Reset()
        Dim body As New BodyBuilder With {.TextBody = "fotos"}
        body.Attachments.Add("larga.png", Image(1600, 900))
        body.Attachments.Add("alta.png", Image(300, 2000))
        body.Attachments.Add("pequena.png", Image(100, 50))
        WriteMail("fotos", "fotos", body)
        ' Opened through Word, the three PNG attachments become inline shapes 1 to 3, in
        ' attachment order, with sizes in points.
        Dim document = New Microsoft.Office.Interop.Word.Application().Documents.Open(Path.Combine(Mailbox, "fotos.eml"))
        Dim before = Enumerable.Range(1, 3).Select(Function(i) (document.InlineShapes(i).Width, document.InlineShapes(i).Height)).ToArray()

        ' ResizeImages is private, so it is called by reflection, on a new form, with the open
        ' document.
        GetType(frmPesquisaN).GetMethod("ResizeImages", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(New frmPesquisaN(), {document})

        ' The usable area is 401 x 648 points: the smaller ratio wins, the other side follows.
        Assert.Equal(401, document.InlineShapes(1).Width, 1)
        ' The height keeps the picture's ratio: 1600 x 900 pixels scaled to 401 wide gives 401 ×
        ' 900 / 1600 ≈ 225.6 points high.
        Assert.Equal(before(0).Height * 401 / before(0).Width, document.InlineShapes(1).Height, 1)
        Assert.Equal(648, document.InlineShapes(2).Height, 1)
        ' The tall picture is limited by its height: 300 x 2000 pixels set to 648 high becomes 648
        ' × 300 / 2000 = 97.2 points wide.
        Assert.Equal(before(1).Width * 648 / before(1).Height, document.InlineShapes(2).Width, 1)
        ' The small picture already fits, so its size is left as it was and not enlarged.
        Assert.Equal(before(2), (document.InlineShapes(3).Width, document.InlineShapes(3).Height))
    End Sub

End Class
