Imports System.Threading
Imports MimeKit
Imports Outlook = Microsoft.Office.Interop.Outlook

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the add-in loaded once as the host loads it, a clean HOME for each test,
''' mails written into a mailbox and selected, message boxes closed as they open, PDF reading.
''' </summary>
Public Module TestHost
    Public ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Public ReadOnly ConfigFolder As String = Path.Combine(Home, "OJTools", "ExportarEmails", "config")
    Public ReadOnly ExportFolder As String = Path.Combine(Home, "AlreVo", "ExportarEmails", "temp")
    Public ReadOnly OutputFolder As String = Path.Combine(Home, "HabilusMail")
    Public ReadOnly Mailbox As String = Path.Combine(Home, "mailbox")
    ''' <summary>"caption|text" of each message box closed since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)

    Private ReadOnly Repo As String = FindRepo()
    Private ReadOnly closer As New Timer(AddressOf CloseMessageBoxes, Nothing, 300, 300)
    Private ReadOnly handled As New HashSet(Of Form)
    Private loadedRibbon As Ribbon1

    Private Function FindRepo() As String
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(folder, "stubs"))
            folder = Path.GetDirectoryName(folder.TrimEnd("/"c))
        End While
        Return folder
    End Function

    ''' <summary>Created once, as the host creates it: Globals takes one ThisAddIn a process.</summary>
    Public ReadOnly Property Ribbon As Ribbon1
        Get
            If loadedRibbon Is Nothing Then
                Dim addIn As New ThisAddIn(New Microsoft.Office.Tools.Outlook.Factory(), New Outlook.Application())
                loadedRibbon = CType(addIn.CreateRibbonObjects()(0), Ribbon1)
                loadedRibbon.PerformLoad()
            End If
            Return loadedRibbon
        End Get
    End Property

    Private Sub CloseMessageBoxes(state As Object)
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
            SyncLock handled
                If Not handled.Add(box) Then Continue For
            End SyncLock
            box.BeginInvoke(Sub()
                                Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(box)
                                SyncLock Messages
                                    Messages.Add(box.Text & "|" & CStr(text))
                                End SyncLock
                                box.Close()
                            End Sub)
        Next
    End Sub

    ''' <summary>
    ''' Closes the open forms and starts from a fresh install: the shipped patterns, the qpdf
    ''' wrapper and the sync scripts, and (unless firstStart) the saved settings of a first start
    ''' with the HabilusMail folder under HOME.
    ''' </summary>
    Public Sub Reset(Optional firstStart As Boolean = False)
        For Each openForm In Application.OpenForms.Cast(Of Form)().ToList()
            openForm.Close()
        Next
        For Each folder In {"OJTools", "AlreVo", "HabilusMail", "mailbox"}
            If Directory.Exists(Path.Combine(Home, folder)) Then Directory.Delete(Path.Combine(Home, folder), True)
        Next
        File.Delete(Path.Combine(Home, "print.log"))
        Directory.CreateDirectory(ConfigFolder)
        Directory.CreateDirectory(Mailbox)
        Install(Path.Combine(Repo, "src", "config"), ConfigFolder)
        Install(Path.Combine(Repo, "stubs", "qpdf"), Path.Combine(Home, "AlreVo", "ExportarEmails", "qpdf"))
        Install(Path.Combine(Repo, "stubs", "scripts"), Path.Combine(Home, "OJTools", "ExportarEmails", "scripts"))
        Outlook.Application.OpenMailbox(Mailbox)
        If Not firstStart Then
            Call New frmPesquisaN().Dispose()
            Dim configPath = Path.Combine(ConfigFolder, "config.txt")
            File.WriteAllLines(configPath, File.ReadAllLines(configPath).Select(Function(l) If(l.StartsWith("strHeaderOutput="), "strHeaderOutput=" & OutputFolder & "/", l)))
        End If
        SyncLock Messages
            Messages.Clear()
        End SyncLock
    End Sub

    Private Sub Install(source As String, target As String)
        Directory.CreateDirectory(target)
        For Each file In Directory.GetFiles(source)
            System.IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)), True)
        Next
        Process.Start("chmod", "-R +x """ & target & """").WaitForExit()
    End Sub

    ''' <summary>Writes a mail into the mailbox folder.</summary>
    Public Sub WriteMail(name As String, subject As String, body As BodyBuilder)
        Dim message As New MimeMessage()
        message.From.Add(MailboxAddress.Parse("tribunal@justica.example"))
        message.To.Add(MailboxAddress.Parse("unidade@justica.example"))
        message.Subject = subject
        message.Body = body.ToMessageBody()
        message.WriteTo(Path.Combine(Mailbox, name & ".eml"))
    End Sub

    ''' <summary>Selects these mails (by file name) in the Explorer, as the host's list does.</summary>
    Public Function SelectMails(ParamArray names As String()) As List(Of Outlook.MailItem)
        Dim mails = Outlook.Application.OpenMailbox(Mailbox).Where(Function(m) names.Contains(Path.GetFileNameWithoutExtension(m.FilePath))).ToList()
        Call New Outlook.Application().ActiveExplorer().Selection.SetItems(mails)
        Return mails
    End Function

    ''' <summary>Clicks Exportar-Email and returns the search form it opened.</summary>
    Public Function ExportarEmail() As frmPesquisaN
        Ribbon.Button2.PerformClick()
        Return Application.OpenForms.OfType(Of frmPesquisaN)().LastOrDefault()
    End Function

    ''' <summary>Clicks a control as the user does: its tabs are brought to the front first.</summary>
    Public Sub ClickOn(target As Control)
        Dim parent = target.Parent
        While parent IsNot Nothing
            If TypeOf parent Is TabPage Then CType(parent.Parent, TabControl).SelectedTab = CType(parent, TabPage)
            parent = parent.Parent
        End While
        Try
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    Public Function Message(part As String) As String
        SyncLock Messages
            Return Messages.FirstOrDefault(Function(m) m.Contains(part))
        End SyncLock
    End Function

    ''' <summary>Lets the UI thread run until the condition holds.</summary>
    Public Function PumpUntil(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While Not condition() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(50)
        End While
        Return condition()
    End Function

    Public Function PdfWithText(text As String) As Byte()
        Dim output As New MemoryStream()
        Dim document As New iTextSharp.text.Document()
        iTextSharp.text.pdf.PdfWriter.GetInstance(document, output)
        document.Open()
        document.Add(New iTextSharp.text.Paragraph(text))
        document.Close()
        Return output.ToArray()
    End Function

    Public Function PageCount(pdfPath As String) As Integer
        Return New iTextSharp.text.pdf.PdfReader(pdfPath).NumberOfPages
    End Function

    ''' <summary>The text lines of every page, top to bottom.</summary>
    Public Function PdfLines(pdfPath As String) As List(Of String)
        Using pdf = UglyToad.PdfPig.PdfDocument.Open(pdfPath)
            Return pdf.GetPages().SelectMany(Function(p) p.GetWords().GroupBy(Function(w) Math.Round(w.BoundingBox.Bottom)).
                OrderByDescending(Function(g) g.Key).Select(Function(g) String.Join(" ", g.OrderBy(Function(w) w.BoundingBox.Left).Select(Function(w) w.Text)))).ToList()
        End Using
    End Function
End Module
