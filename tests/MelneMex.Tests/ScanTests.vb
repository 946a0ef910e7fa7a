Imports MimeKit

''' <summary>
''' These tests drive the scan that ExportarEmail runs over the selected mails, and the results it
''' puts on frmPesquisaN.
''' </summary>
Public Class ScanTests

    ''' <summary>
    ''' The case mail holds one NUIPC in its subject and a reference in its body. It also carries a
    ''' PDF attachment whose text holds a second NUIPC, written in lowercase with a hyphen.
    ''' </summary>
    Private Shared Sub WriteCaseMail()
        Dim body As New BodyBuilder With {.TextBody = "Bom dia," & vbLf & "Referência: 123456789"}
        body.Attachments.Add("auto.pdf", PdfWithText("Auto de noticia 4567-23.0gavfx"))
        WriteMail("caso", "Processo 123/24.5PBLRS urgente", body)
    End Sub

    <Fact>
    Public Sub ExportarEmailScansSubjectBodyAndPdfAttachment()
        TestHost.Reset()
        WriteCaseMail()
        SelectMails("caso")
        Dim form = ExportarEmail()

        ' Subject matches come before the PDF match. "4567-23.0gavfx" is listed as
        ' "4567/23.0GAVFX": the hyphen becomes a slash and the letters are uppercased.
        Assert.Equal({"123/24.5PBLRS", "4567/23.0GAVFX"}, form.lstResults.Items.Cast(Of String)().ToArray())
        Assert.Equal({"123456789"}, form.lstResultsRef.Items.Cast(Of String)().ToArray())
        ' The first NUIPC found and the first reference found fill the detail boxes.
        Assert.Equal("123/24.5PBLRS", form.txtResultDetails.Text)
        Assert.Equal("123456789", form.txtResultDetailsRef.Text)

        ' A second click while the window is open only brings it to the front.
        Assert.Same(form, ExportarEmail())
        ' Message boxes are caught by a timer thread that closes them through BeginInvoke. The UI
        ' thread therefore has to be pumped, here for up to 5 seconds, before the message appears
        ' in Messages.
        Assert.True(PumpUntil(Function() Message("se encontra em execução") IsNot Nothing, 5))
        Assert.Single(Application.OpenForms.OfType(Of frmPesquisaN)())
    End Sub

    <Fact>
    Public Sub GravarSavesTheSettingsAndRescansIntoANewForm()
        TestHost.Reset()
        WriteCaseMail()
        SelectMails("caso")
        Dim form = ExportarEmail()
        form.txtStrHeaderUnidadeComarca.Text = "Comarca de Teste"
        form.txtStrHeaderExport.Text = Path.Combine(Home, "exportar")
        form.chkSkipMergePDF.Checked = True

        ' Saving writes config.txt, disposes the form and opens a new one that scans the
        ' still-selected mail again.
        ClickOn(form.btnSave)

        Dim saved = File.ReadAllLines(Path.Combine(ConfigFolder, "config.txt"))
        Assert.Contains("strHeaderUnidadeComarca=Comarca de Teste", saved)
        ' The export path is stored with a trailing backslash appended.
        Assert.Contains("strHeaderExport=" & Path.Combine(Home, "exportar") & "\", saved)
        Assert.Contains("chkSkipMergePDF=True", saved)
        ' 24 lines: config.txt is written in full, not only the changed keys.
        Assert.Equal(24, saved.Length)
        Assert.NotNull(Message("Ficheiro de configuração guardado com sucesso"))
        Assert.True(form.IsDisposed)
        Dim rescanned = Application.OpenForms.OfType(Of frmPesquisaN)().Single()
        Assert.Equal("Comarca de Teste", rescanned.txtStrHeaderUnidadeComarca.Text)
        Assert.True(rescanned.chkSkipMergePDF.Checked)
        Assert.Equal("123/24.5PBLRS", rescanned.txtResultDetails.Text)
    End Sub

    <Fact>
    Public Sub FirstStartWritesTheSettingsAndShowsOneWorkingForm()
        ' With firstStart, Reset leaves no config.txt, so the first click must create it.
        TestHost.Reset(firstStart:=True)
        WriteCaseMail()
        SelectMails("caso")

        Dim form = ExportarEmail()

        Assert.True(File.Exists(Path.Combine(ConfigFolder, "config.txt")))
        Assert.False(form.IsDisposed)
        ' With no saved settings, the export box defaults to the AlreVo temp folder with "\"
        ' appended.
        Assert.Equal(Path.Combine(Home, "AlreVo", "ExportarEmails", "temp") & "\", form.txtStrHeaderExport.Text)
        Assert.Equal("123/24.5PBLRS", form.txtResultDetails.Text)
        form.Close()
        ' After the form closes, the next click builds a new, live form instead of returning the
        ' disposed one.
        Dim again = ExportarEmail()
        Assert.NotSame(form, again)
        Assert.False(again.IsDisposed)
    End Sub

    <Fact>
    Public Sub SearchPatternCleansMatchesAndRoutesReferencePatterns()
        TestHost.Reset()
        Dim form As New frmPesquisaN()
        ' Only the first line of regex_nuipc.txt is used as the pattern.
        Dim nuipc = File.ReadAllLines(Path.Combine(ConfigFolder, "regex_nuipc.txt"))(0)

        ' The arguments are the pattern, the subject, the body, the form, the reference patterns
        ' and a flag. Spaces are dropped and letters uppercased, so "89 / 22.1 pblsb" becomes
        ' "89/22.1PBLSB". A True result means a match was found.
        Assert.True(Ribbon.SearchPattern(nuipc, "Proc. 89 / 22.1 pblsb", "e 4567-23.0GAVFX", form, {}, False))
        Assert.Equal({"89/22.1PBLSB", "4567/23.0GAVFX"}, form.lstResults.Items.Cast(Of String)().ToArray())
        Assert.Equal("89/22.1PBLSB", form.txtResultDetails.Text)

        ' The same pattern listed in regex_ref.txt goes to the reference list.
        Assert.True(Ribbon.SearchPattern(nuipc, "123/24.5PBLRS", "", form, {nuipc}, False))
        Assert.Equal({"123/24.5PBLRS"}, form.lstResultsRef.Items.Cast(Of String)().ToArray())
        ' When neither text matches, SearchPattern returns False.
        Assert.False(Ribbon.SearchPattern(nuipc, "sem numero", "", form, {}, False))
    End Sub

    <Fact>
    Public Sub ScanErrorPaths()
        TestHost.Reset()
        ' Nothing selected: the form opens empty.
        Dim empty = ExportarEmail()
        Assert.Empty(empty.lstResults.Items)
        empty.Close()

        ' An empty subject and body raise a message box captioned "No Content". Messages are
        ' stored as "caption|text", so "No Content|" matches the caption.
        WriteMail("vazio", "", New BodyBuilder With {.TextBody = ""})
        SelectMails("vazio")
        Assert.Empty(ExportarEmail().lstResults.Items)
        Assert.NotNull(Message("No Content|"))
        ' Close this form so the next ExportarEmail scans again instead of bringing it to the
        ' front.
        Application.OpenForms.OfType(Of frmPesquisaN)().Single().Close()

        ' A damaged PDF attachment and blank or malformed pattern lines are passed over.
        File.AppendAllLines(Path.Combine(ConfigFolder, "regex_nuipc.txt"), {"", "([0-9]"})
        Dim body As New BodyBuilder With {.TextBody = "Referência: 123456789"}
        ' These bytes are not a PDF, so reading the attachment fails. The subject and body matches
        ' are still expected.
        body.Attachments.Add("auto.pdf", System.Text.Encoding.UTF8.GetBytes("isto nao e um pdf"))
        WriteMail("danificado", "Processo 55/24.0PBLRS", body)
        SelectMails("danificado")
        Dim scanned = ExportarEmail()
        Assert.Equal({"55/24.0PBLRS"}, scanned.lstResults.Items.Cast(Of String)().ToArray())
        Assert.Equal({"123456789"}, scanned.lstResultsRef.Items.Cast(Of String)().ToArray())
        ' The attachment's temporary copy is removed even when reading it fails.
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "auto.pdf")))
        scanned.Close()

        WriteCaseMail()
        SelectMails("caso")
        ' Deleting regex_ref.txt after the selection makes the scan show "File Read Error" and
        ' list nothing.
        File.Delete(Path.Combine(ConfigFolder, "regex_ref.txt"))
        Assert.Empty(ExportarEmail().lstResults.Items)
        Assert.NotNull(Message("File Read Error|"))
    End Sub

End Class
