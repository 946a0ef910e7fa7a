Imports System.Threading
Imports MimeKit

Public Class SyncAndSupportTests

    ''' <summary>Clicks Sincronizar and lets the UI thread run until the buttons are back on.</summary>
    Private Shared Sub Sincronizar(form As frmPesquisaN)
        ' The click starts work that continues through the current context. Installing a
        ' WindowsFormsSynchronizationContext posts that work to the UI thread, which PumpUntil
        ' drives with DoEvents. The previous context is restored in Finally so later tests do not
        ' inherit it.
        Dim previous = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            ClickOn(form.btnsync)
            ' The execute buttons are disabled while the sync runs. The test then waits up to 60
            ' seconds for both to come back on.
            Assert.False(form.btnExecute.Enabled)
            Assert.True(PumpUntil(Function() form.btnExecute.Enabled AndAlso form.btnExecutefull.Enabled, 60))
        Finally
            SynchronizationContext.SetSynchronizationContext(previous)
        End Try
    End Sub

    <Fact>
    Public Sub SincronizarFillsTheBoxesFromTheCurrentRecord()
        TestHost.Reset()
        Dim form = ExportarEmail()

        Sincronizar(form)

        ' The values come from the scripts that Reset installs into the scripts folder.
        Assert.Equal("123456789", form.txtnstrHeaderText.Text)
        Assert.Equal("123/24.5PBLRS", form.txtResultDetails.Text)
        Assert.Equal("123/24.5PBLRS", form.txtResultDetails1.Text)
        Assert.Equal("Dra. Ana Sousa", form.txtMagistrado.Text)
        Assert.Equal("1.ª Secção do DIAP", form.txtUnidadeOrganica.Text)
        Assert.Equal("Inquérito", form.txtAreaProcessual.Text)
        Assert.Equal("PSP Loures", form.txtApresentante.Text)
        Assert.Equal("Urgente", form.txtObservacoes.Text)
    End Sub

    <Fact>
    Public Sub AMissingOrFailingScriptIsLoggedAndTheNextOnesStillRun()
        TestHost.Reset()
        ' With SCMagistrado.exe missing, its failure goes to error_log.txt and its box stays
        ' empty.
        File.Delete(Path.Combine(Home, "OJTools", "ExportarEmails", "scripts", "SCMagistrado.exe"))
        ' This one fails before it writes its status file.
        File.WriteAllText(Path.Combine(Home, "OJTools", "ExportarEmails", "scripts", "SCAreaProcessual.exe"), "#!/bin/bash" & vbLf & "exit 1" & vbLf)
        Dim form = ExportarEmail()

        Sincronizar(form)

        Dim errors = File.ReadAllText(Path.Combine(ConfigFolder, "error_log.txt"))
        Assert.Contains("Script 'SCMagistrado.exe' not found.", errors)
        Assert.Equal("", form.txtMagistrado.Text)
        Assert.Equal("1.ª Secção do DIAP", form.txtUnidadeOrganica.Text)
        Assert.Contains("status_SCAreaProcessual.txt", errors)
        ' The scripts after the failing ones still fill their boxes.
        Assert.Equal("PSP Loures", form.txtApresentante.Text)
        Assert.Equal("Urgente", form.txtObservacoes.Text)
    End Sub

    <Fact>
    Public Sub SuporteOpensADraftToTheSupportAddress()
        TestHost.Reset()
        Dim form = ExportarEmail()

        ' Mono hands no URL to a browser: the download page then fails to open.
        Assert.ThrowsAny(Of Exception)(Sub() ClickOn(form.creditos))

        ' Exactly one draft must land in the mailbox's Drafts folder, and it is checked for
        ' recipient and subject.
        Dim draft = MimeMessage.Load(Directory.GetFiles(Path.Combine(Mailbox, "Drafts")).Single())
        Assert.Equal("suporte@ferramentas.example", draft.To.ToString())
        Assert.Equal("Questão sobre o Suplemento Exportar para PDF", draft.Subject)
    End Sub

End Class
