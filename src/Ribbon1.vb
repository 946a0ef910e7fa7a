Imports System.Windows.Forms
Imports System.Linq
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Interop
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Core
Imports System.Collections.Generic
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon

''' <summary>
''' Ribbon on the Outlook Explorer window with two buttons: one scans the selected item for case and
''' reference numbers, the other opens the scanning form.
''' </summary>
Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ' store the custom form instance
    Private myFormInstance As frmPesquisaN = Nothing
    ''' <summary>
    ''' Allows only one search window at a time. The FormClosed handler below resets it together
    ''' with myFormInstance.
    ''' </summary>
    Private isFormOpen As Boolean = False

    ''' <summary>
    ''' Set on Load, so it holds the most recently loaded ribbon and is Nothing before any Load.
    ''' </summary>
    Public Shared Property CurrentInstance As Ribbon1

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New(Globals.Factory.GetRibbonFactory())

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Tab1 = Me.Factory.CreateRibbonTab
        Me.Group1 = Me.Factory.CreateRibbonGroup
        Me.Button2 = Me.Factory.CreateRibbonButton
        Me.Group2 = Me.Factory.CreateRibbonGroup
        Me.btnOpenForm = Me.Factory.CreateRibbonButton
        Me.Tab1.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.Group2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Groups.Add(Me.Group1)
        Me.Tab1.Groups.Add(Me.Group2)
        Me.Tab1.Label = "Oficial Justiça"
        Me.Tab1.Name = "Tab1"
        '
        'Group1
        '
        Me.Group1.Items.Add(Me.Button2)
        Me.Group1.Label = "Correio Electronico"
        Me.Group1.Name = "Group1"
        '
        'Button2
        '
        Me.Button2.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.Button2.Image = My.Resources.Resources._0_33_removebg_preview
        Me.Button2.Label = "Exportar-Email"
        Me.Button2.Name = "Button2"
        Me.Button2.ShowImage = True
        '
        'Group2
        '
        Me.Group2.Items.Add(Me.btnOpenForm)
        Me.Group2.Label = "Digitalização"
        Me.Group2.Name = "Group2"
        '
        'btnOpenForm
        '
        Me.btnOpenForm.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        Me.btnOpenForm.Image = My.Resources.Resources.Arrioch_Blawb_Barcode_reader_128
        Me.btnOpenForm.Label = "Registo-PD/PR"
        Me.btnOpenForm.Name = "btnOpenForm"
        Me.btnOpenForm.ShowImage = True
        '
        'Ribbon1
        '
        Me.Name = "Ribbon1"
        Me.RibbonType = "Microsoft.Outlook.Explorer"
        Me.Tabs.Add(Me.Tab1)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.Group2.ResumeLayout(False)
        Me.Group2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Button2 As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents Group2 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents btnOpenForm As Microsoft.Office.Tools.Ribbon.RibbonButton

    Private Sub Ribbon1_Load(sender As Object, e As RibbonUIEventArgs) Handles MyBase.Load
        CurrentInstance = Me ' Capture current instance
    End Sub

    Private Sub Button2_Click(sender As Object, e As RibbonControlEventArgs) Handles Button2.Click

        ' A second click does not rescan. The open window keeps the results of the item selected
        ' when it was created.
        If isFormOpen Then
            ' Form is already open, so just bring it to the front
            MessageBox.Show("Aplicação ja se encontra em execução!! Clique em OK para maximizar a janela - ATENÇÃO verifique que o email a tratar é o correcto!")

            ' Bring the existing form to the front
            If myFormInstance IsNot Nothing Then
                myFormInstance.BringToFront()
            End If
        Else
            ' Form is not open, create a new instance
            myFormInstance = New frmPesquisaN() ' Create a new instance of the form
            ' Results are filled in before Show. Because this form is myFormInstance,
            ' FindTextPatterns will not show it a second time.
            FindTextPatterns(myFormInstance)
            isFormOpen = True ' Mark the form as open

            ' Show the form (non-modally, so the Outlook ribbon remains accessible)
            myFormInstance.Show()

            ' Reset the isFormOpen flag when the form closes
            AddHandler myFormInstance.FormClosed, Sub(s, args)
                                                      isFormOpen = False
                                                      myFormInstance = Nothing ' Reset form instance
                                                  End Sub
        End If

    End Sub


    Private Sub btnOpenForm_Click(sender As Object, e As RibbonControlEventArgs) Handles btnOpenForm.Click
        OpenDigitalizationForm()
    End Sub

    Private Sub OpenDigitalizationForm()
        Dim form As New frmDigitalizacao()
        form.Show()
    End Sub

    ''' <summary>
    ''' When no form is passed, one is created and shown at the end. If it stops early, that new
    ''' form is never shown.
    ''' </summary>
    Public Sub FindTextPatterns(Optional ByRef myForm As frmPesquisaN = Nothing)
        If myForm Is Nothing Then myForm = New frmPesquisaN()

        Dim explorer As Explorer = Globals.ThisAddIn.Application.ActiveExplorer()
        ' With nothing selected it returns silently, and a window opened by Button2 stays empty.
        If explorer.Selection.Count = 0 Then Return

        ' Selection is 1-based, and only the first selected item is scanned.
        Dim oItem As Object = explorer.Selection(1)
        Dim strSubject As String = String.Empty
        Dim strBody As String = String.Empty

        ' Extract Subject and Body from the MailItem
        Try
            ' Late-bound access. Items without Subject or Body throw and are treated as having
            ' empty text.
            strSubject = oItem.Subject
        Catch ex As System.Exception
            strSubject = String.Empty
        End Try

        Try
            strBody = oItem.Body
        Catch ex As System.Exception
            strBody = String.Empty
        End Try

        ' Attachments are not scanned either when both texts are blank.
        If String.IsNullOrWhiteSpace(strSubject) AndAlso String.IsNullOrWhiteSpace(strBody) Then
            MessageBox.Show("The selected item does not contain text to process.", "No Content", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Load patterns from text files
        Dim hasMatches As Boolean = False
        Dim patterns_nuipc As String() = New String(-1) {}
        Dim patterns_ref As String() = New String(-1) {}
        ' Both files are required, and one unreadable file aborts the whole search. Each line is
        ' used as a separate regular expression.
        Try
            patterns_nuipc = File.ReadAllLines(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OJTools", "ExportarEmails", "config", "regex_nuipc.txt"))
            patterns_ref = File.ReadAllLines(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OJTools", "ExportarEmails", "config", "regex_ref.txt"))
        Catch ex As System.Exception
            MessageBox.Show("Error reading pattern files: " & ex.Message, "File Read Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        ' NUIPC patterns run first, so their matches are added before the reference patterns'
        ' matches.
        Dim patterns As String() = patterns_nuipc.Concat(patterns_ref).ToArray()

        ' Search for patterns in the email subject and body
        For Each pattern As String In patterns
            ' Or evaluates both sides, so every pattern is searched even after an earlier match.
            hasMatches = SearchPattern(pattern, strSubject, strBody, myForm, patterns_ref, False) Or hasMatches
        Next

        ' Check attachments
        Dim mailItem As MailItem = TryCast(oItem, MailItem)
        If mailItem IsNot Nothing Then
            For Each attachment As Attachment In mailItem.Attachments
                ' ToLower makes the extension check case-insensitive, so ".PDF" also qualifies.
                If Path.GetExtension(attachment.FileName).ToLower() = ".pdf" Then
                    ' The temp file takes the attachment's name and is deleted after each use, so
                    ' same-named attachments do not collide.
                    Dim tempPath As String = Path.Combine(Path.GetTempPath(), Path.GetFileName(attachment.FileName))
                    attachment.SaveAsFile(tempPath)
                    Dim pdfText As String = String.Empty
                    ' An encrypted or damaged PDF, whose text can't be extracted, is treated as
                    ' having none, and the temp file is deleted either way.
                    Try
                        pdfText = PDFProcessor.ExtractTextFromPDF(tempPath)
                    Catch ex As System.Exception
                        pdfText = String.Empty
                    Finally
                        File.Delete(tempPath)
                    End Try
                    For Each pattern As String In patterns
                        ' The PDF text fills the subject slot only, so SearchPattern scans it once.
                        hasMatches = SearchPattern(pattern, pdfText, String.Empty, myForm, patterns_ref, True) Or hasMatches
                    Next
                End If
            Next
        End If

        ' Forms owned by the ribbon are shown by Button2_Click instead.
        If myForm IsNot myFormInstance Then myForm.Show()
    End Sub

    ''' <summary>
    ''' Returns True when the pattern matched at least once. A pattern found verbatim in the
    ''' reference file goes to the reference list, even if the NUIPC file also has it.
    ''' </summary>
    Public Function SearchPattern(strPattern As String, strSubject As String, strBody As String, ByRef myForm As frmPesquisaN, patterns_ref As String(), isAttachment As Boolean) As Boolean
        ' Regex for dash replacement
        Dim dashRegex As New Regex("(?<=[0-9]|\s)-(?=[0-9]|\s)")
        ' A blank or invalid pattern line matches nothing: a blank one would match everywhere, an
        ' invalid one throws ArgumentException.
        If String.IsNullOrWhiteSpace(strPattern) Then Return False
        Dim patternRegex As Regex
        Try
            patternRegex = New Regex(strPattern)
        Catch ex As ArgumentException
            Return False
        End Try
        Dim hasMatches As Boolean = False

        ' Determine which ListBox to add results to
        Dim targetListBox As ListBox
        If patterns_ref.Contains(strPattern) Then
            targetListBox = myForm.lstResultsRef
        Else
            targetListBox = myForm.lstResults
        End If

        ' Search in both subject and body
        For Each strText As String In {strSubject, strBody}
            ' Find matches in the text
            For Each match As Match In patternRegex.Matches(strText)
                ' Apply dash replacement and clean up the match
                Dim cleanedMatch As String = dashRegex.Replace(match.Value, "/").Replace(" ", "").ToUpper()
                ' Duplicates are kept, so the same number can appear several times.
                targetListBox.Items.Add(cleanedMatch)
                hasMatches = True
            Next
        Next

        ' Select the first item in the ListBox if it's the REF ListBox and it's not empty
        If targetListBox Is myForm.lstResultsRef AndAlso myForm.lstResultsRef.Items.Count > 0 Then
            ' Rewritten on every call but always from item 0, so it shows the earliest match
            ' added.
            myForm.txtResultDetailsRef.Text = myForm.lstResultsRef.Items(0).ToString().ToUpper()
        End If

        ' Select the first item in the ListBox if it's the NUIPC ListBox and it's not empty
        If targetListBox Is myForm.lstResults AndAlso myForm.lstResults.Items.Count > 0 Then
            myForm.txtResultDetails.Text = myForm.lstResults.Items(0).ToString().ToUpper()
        End If

        Return hasMatches
    End Function

End Class
