' Stand-in for Outlook, the host program: it opens a mailbox folder of .eml files, loads the
' add-in by reflection as Outlook loads an add-in, raises each ribbon's Load and shows one Explorer
' window: the ribbons' tabs, groups and buttons above a multi-select list of the mails. An error
' that an add-in handler doesn't catch is shown in the exception dialog, and Outlook stays open.
Imports System.Reflection
Imports Microsoft.Office.Tools.Ribbon
Imports OutlookApp = Microsoft.Office.Interop.Outlook.Application
Imports MailItem = Microsoft.Office.Interop.Outlook.MailItem

Public Class Host
    Inherits Form

    Private ReadOnly outlook As New OutlookApp()
    Private ReadOnly mailList As New ListBox With {.Dock = DockStyle.Fill, .SelectionMode = SelectionMode.MultiExtended}
    Private ReadOnly folder As String

    <STAThread>
    Public Shared Sub Main(args As String())
        System.Windows.Forms.Application.EnableVisualStyles()
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf ShowError
        System.Windows.Forms.Application.Run(New Host(IO.Path.GetFullPath(If(args.Length > 0, args(0), "."))))
    End Sub

    ''' <summary>Shows the exception as .NET does: Abort quits, Ignore goes on.</summary>
    Private Shared Sub ShowError(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Using dialog As New ThreadExceptionDialog(e.Exception)
            If dialog.ShowDialog() = DialogResult.Abort Then System.Windows.Forms.Application.Exit()
        End Using
    End Sub

    Public Sub New(mailbox As String)
        folder = mailbox
        Text = "Outlook - " & mailbox
        Size = New Size(900, 600)
        Dim ribbonBar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 130}
        Dim refresh As New Button With {.Text = "Actualizar", .Width = 100}
        AddHandler refresh.Click, Sub() ShowMails()
        Controls.Add(mailList)
        Controls.Add(ribbonBar)
        ShowMails()

        Dim addInType As Type = Assembly.Load("MelneMex").GetType("MelneMex.ThisAddIn")
        Dim addIn As Object = Activator.CreateInstance(addInType, New Microsoft.Office.Tools.Outlook.Factory(), outlook)
        For Each ribbon As RibbonBase In addIn.CreateRibbonObjects()
            For Each ribbonTab In ribbon.Tabs
                ribbonBar.Controls.Add(New Label With {.Text = ribbonTab.Label, .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)})
                For Each ribbonGroup In ribbonTab.Groups
                    Dim box As New GroupBox With {.Text = ribbonGroup.Label, .Size = New Size(140, 115)}
                    For Each button In ribbonGroup.Items.OfType(Of RibbonButton)()
                        Dim shown As New Button With {.Text = button.Label, .Image = If(button.ShowImage, button.Image, Nothing),
                            .TextImageRelation = TextImageRelation.ImageAboveText, .Dock = DockStyle.Fill, .Name = button.Name}
                        AddHandler shown.Click, Sub() button.PerformClick()
                        box.Controls.Add(shown)
                    Next
                    ribbonBar.Controls.Add(box)
                Next
            Next
            ribbon.PerformLoad()
        Next
        ribbonBar.Controls.Add(refresh)
        AddHandler mailList.SelectedIndexChanged, Sub() outlook.ActiveExplorer().Selection.SetItems(mailList.SelectedItems.Cast(Of MailEntry)().Select(Function(m) m.Mail))
    End Sub

    ''' <summary>Reads the mailbox again, so the list shows each mail's read and complete state.</summary>
    Private Sub ShowMails()
        mailList.Items.Clear()
        For Each mail In OutlookApp.OpenMailbox(folder)
            mailList.Items.Add(New MailEntry(mail))
        Next
    End Sub

    Private Class MailEntry
        Public ReadOnly Mail As MailItem

        Public Sub New(mail As MailItem)
            Me.Mail = mail
        End Sub

        Public Overrides Function ToString() As String
            Return If(Mail.UnRead, "[não lida] ", "[lida] ") & If(Mail.FlagStatus = Microsoft.Office.Interop.Outlook.OlFlagStatus.olFlagComplete, "[concluída] ", "") & Mail.Subject
        End Function
    End Class

End Class
