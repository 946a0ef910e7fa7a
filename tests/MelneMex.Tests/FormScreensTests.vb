Imports MimeKit

''' <summary>
''' Each test starts with TestHost.Reset, which closes every open form and reinstalls the config
''' folder. Because of that, no test depends on what an earlier one left behind.
''' </summary>
Public Class FormScreensTests

    <Fact>
    Public Sub HistoricoShowsTheRegistoLines()
        TestHost.Reset()
        ' Each registo.txt line holds date and time, NUIPC, reference and subject, separated by
        ' commas. The second subject contains a comma of its own, and the final assertion expects
        ' it intact, so everything after the third comma counts as the subject.
        File.WriteAllLines(Path.Combine(ConfigFolder, "registo.txt"), {
            "14-12-2026 09:15,89/22.1PBLSB,111111111,Primeiro",
            "15-12-2026 10:30,123/24.5PBLRS,123456789,Assunto, com virgula"})

        Dim form = ExportarEmail()

        Assert.Equal(2, form.lstLogData.Items.Count)
        ' The detail boxes show the last line, not the first. lblTime is expected to hold the date
        ' part and lblDate the time part.
        Assert.Equal("15-12-2026", form.lblTime.Text)
        Assert.Equal("10:30", form.lblDate.Text)
        Assert.Equal("123/24.5PBLRS", form.txtNuipc.Text)
        Assert.Equal("123456789", form.txtNstrHeader.Text)
        Assert.Equal("Assunto, com virgula", form.lblSubject.Text)
    End Sub

    <Fact>
    Public Sub CopyButtonsPutTheirBoxOnTheClipboard()
        TestHost.Reset()
        Dim form = ExportarEmail()
        form.txtResultDetails.Text = "123/24.5PBLRS"
        form.txtResultDetailsRef.Text = "123456789"
        form.txtNuipc.Text = "89/22.1PBLSB"
        form.txtNstrHeader.Text = "111111111"
        form.lblSubject.Text = "Primeiro"

        ' Each pair is a button and the text it should copy. Three buttons copy txtResultDetails
        ' and two copy txtResultDetailsRef.
        For Each pair In {(form.btnCopyResultDetails, "123/24.5PBLRS"), (form.btnCopyResultDetailsf4, "123/24.5PBLRS"), (form.btnCopyResultDetails1, "123/24.5PBLRS"),
                          (form.Button1, "123456789"), (form.Button2, "123456789"),
                          (form.cmdCopyNuipc, "89/22.1PBLSB"), (form.cmdCopyNstrHeader, "111111111"), (form.cmdCopyassunto, "Primeiro")}
            ' Resetting the clipboard before each click means a button that copies nothing leaves
            ' "-" behind and fails. Otherwise it could pass on the text left by the previous pair.
            Clipboard.SetText("-")
            ClickOn(pair.Item1)
            Assert.Equal(pair.Item2, Clipboard.GetText())
        Next
    End Sub

    <Fact>
    Public Sub SavedDetectionPatternIsUsedByTheNextScan()
        TestHost.Reset()
        Dim form = ExportarEmail()
        ' The form loads regex_ref.txt into rtbRef exactly as written in the file.
        Assert.Equal(File.ReadAllText(Path.Combine(ConfigFolder, "regex_ref.txt")), form.rtbRef.Text)
        ' The lookbehind keeps only the digits that follow "Ofício n.º ", so the mail body below
        ' yields "4321".
        form.rtbRef.Text = "(?<=Ofício n\.º )\d+"
        ClickOn(form.btnSaveRef)
        ' The form must be closed here. While it stays open, ExportarEmail only brings it to the
        ' front and would not scan again with the saved pattern.
        form.Close()

        WriteMail("oficio", "Pedido", New BodyBuilder With {.TextBody = "Ofício n.º 4321"})
        SelectMails("oficio")
        Assert.Equal({"4321"}, ExportarEmail().lstResultsRef.Items.Cast(Of String)().ToArray())
    End Sub

    <Fact>
    Public Sub LimparPastaHabilusMailEmptiesTheOutputFolder()
        TestHost.Reset()
        ' Reset points strHeaderOutput at OutputFolder, so the form's tree lists this folder under
        ' its one root node.
        Directory.CreateDirectory(OutputFolder)
        File.WriteAllText(Path.Combine(OutputFolder, "123456789.pdf"), "")
        File.WriteAllText(Path.Combine(OutputFolder, "som.mp3"), "")
        Dim form = ExportarEmail()
        Assert.Equal({"123456789.pdf", "som.mp3"}, form.FolderTreeView.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).OrderBy(Function(t) t).ToArray())

        ' Button3 deletes the files on disk and also empties the tree under the root.
        ClickOn(form.Button3)

        Assert.Empty(Directory.GetFiles(OutputFolder))
        Assert.Empty(form.FolderTreeView.Nodes(0).Nodes)
    End Sub

    <Fact>
    Public Sub LastModeIsCheckedAgain()
        TestHost.Reset()
        ' SelectedOption.txt lives under the AlreVo folder, not under ConfigFolder.
        Directory.CreateDirectory(Path.Combine(Home, "AlreVo", "ExportarEmails", "config"))
        File.WriteAllText(Path.Combine(Home, "AlreVo", "ExportarEmails", "config", "SelectedOption.txt"), "Email1")

        Dim form = ExportarEmail()

        Assert.True(form.rdoEmail1.Checked)
        ' The checked mode is highlighted LightGreen, while the other radio buttons keep the
        ' default Control colour.
        Assert.Equal(Drawing.Color.LightGreen, form.rdoEmail1.BackColor)
        Assert.Equal(Drawing.SystemColors.Control, form.rdoDontPrint.BackColor)
    End Sub

    <Fact>
    Public Sub ScreensStayEmptyWithoutTheirFiles()
        TestHost.Reset()
        ' Reset installs regex_ref.txt, so it is deleted here to test the screen with the file
        ' missing.
        File.Delete(Path.Combine(ConfigFolder, "regex_ref.txt"))

        Dim form = ExportarEmail()

        Assert.Empty(form.lstLogData.Items)
        ' Without registo.txt, lblSubject keeps its "Assunto" text.
        Assert.Equal("Assunto", form.lblSubject.Text)
        Assert.Equal("", form.rtbRef.Text)
        ' Reset removes the HabilusMail folder and nothing recreates it, so the tree gets no root
        ' node at all.
        Assert.Empty(form.FolderTreeView.Nodes)
        ' With no SelectedOption.txt, rdoDontPrint is the mode left checked.
        Assert.True(form.rdoDontPrint.Checked)
    End Sub

    <Fact>
    Public Sub EstatisticaCountsTheLast15Days()
        TestHost.Reset()
        ' day(n) formats the date n days before today as yyyy/MM/dd, the same form the log lines
        ' use.
        Dim day = Function(n As Integer) DateTime.Today.AddDays(-n).ToString("yyyy/MM/dd")
        ' day(20) lies outside the 15-day window and must be left out. day(14) and day(0) fall
        ' inside it.
        File.WriteAllLines(Path.Combine(ConfigFolder, "log.txt"), {day(20) & " - 9", day(14) & " - 2", day(0) & " - 7"})

        Dim lines = ExportarEmail().Label12.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

        ' After two leading lines come the 15 days from day(14) to day(0), one line each, for 17
        ' lines in all. So lines(2) is day(14), lines(15) is day(1) and lines(16) is day(0).
        Assert.Equal(15 + 2, lines.Length)
        Assert.Equal(day(14) & " - " & vbTab & "2", lines(2))
        ' day(1) has no log entry, so its count is shown as 0. The separator in each line is " - "
        ' followed by a tab.
        Assert.Equal(day(1) & " - " & vbTab & "0", lines(15))
        Assert.Equal(day(0) & " - " & vbTab & "7", lines(16))
    End Sub

End Class
