' Stand-in for Microsoft.Office.Interop.Outlook (Outlook is a host that can't be had here).
' A mailbox is a folder of .eml files read and written with MimeKit; the host stand-in sets which
' mails are selected in its Explorer window. Only the members MelneMex calls.
Imports System.Runtime.InteropServices
Imports MimeKit

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlSaveAsType
        olMHTML = 10
    End Enum

    Public Enum OlFlagStatus
        olNoFlag = 0
        olFlagComplete = 1
    End Enum

    Public Enum OlInspectorClose
        olDiscard = 1
    End Enum

    ''' <summary>Every instance, made by New or CreateObject, sees the same mailbox and selection.</summary>
    <ProgId("Outlook.Application")>
    Public Class Application
        Private Shared ReadOnly SharedExplorer As New Explorer()

        ''' <summary>The mailbox folder: its .eml files are the mails, Sent and Drafts are subfolders.</summary>
        Public Shared Property MailboxFolder As String

        ''' <summary>The mails of the mailbox folder, in file name order.</summary>
        Public Shared Function OpenMailbox(folder As String) As List(Of MailItem)
            MailboxFolder = folder
            SharedExplorer.Selection.SetItems(New Object() {})
            Return Directory.GetFiles(folder, "*.eml").OrderBy(Function(f) f).Select(Function(f) MailItem.Load(f)).ToList()
        End Function

        Public Function ActiveExplorer() As Explorer
            Return SharedExplorer
        End Function

        Public Function CreateItem(itemType As OlItemType) As MailItem
            Return New MailItem()
        End Function

        Public Function CreateItemFromTemplate(templatePath As String) As MailItem
            ' The template is parsed as a MIME .eml file, not as an Outlook .oft or .msg as in
            ' Outlook; clearing FilePath keeps a later Save from overwriting the template.
            Dim mail = MailItem.Load(templatePath)
            mail.FilePath = Nothing
            Return mail
        End Function

        Public ReadOnly Property Session As New [NameSpace]()
    End Class

    Public Class [NameSpace]
        ''' <summary>
        ''' The index is ignored and every account's DisplayName is the Windows user name, unlike
        ''' Outlook, which looks up the account at that position.
        ''' </summary>
        Public Function Accounts(index As Integer) As Account
            Return New Account()
        End Function
    End Class

    Public Class Account
        Public ReadOnly Property DisplayName As String = Environment.UserName
    End Class

    Public Class Explorer
        Public ReadOnly Property Selection As New Selection()
    End Class

    Public Class Inspector
    End Class

    Public Class Selection
        Implements IEnumerable
        Private items As New List(Of Object)

        ''' <summary>Called by the host when the user selects mails in its list.</summary>
        Public Sub SetItems(selected As IEnumerable)
            items = selected.Cast(Of Object)().ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        ''' <summary>1-based, as in Outlook.</summary>
        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return items(index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class MailItem
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property HTMLBody As String = ""
        Public Property [To] As String = ""
        Public Property UnRead As Boolean = True
        Public Property FlagStatus As OlFlagStatus = OlFlagStatus.olNoFlag
        Public ReadOnly Property Attachments As New Attachments(Me)
        ''' <summary>The .eml file the mail is kept in; Nothing for a new mail.</summary>
        Public Property FilePath As String
        Private headers As New HeaderList()

        Friend Shared Function Load(path As String) As MailItem
            Dim message = MimeMessage.Load(path)
            Dim mail As New MailItem With {.FilePath = path, .headers = message.Headers, .Subject = If(message.Subject, "")}
            mail.To = message.To.ToString()
            mail.HTMLBody = If(message.HtmlBody, "")
            mail.Body = If(message.TextBody, If(message.HtmlBody Is Nothing, "", PdfLines.HtmlText(message.HtmlBody)))
            ' Read and flag state come from the stub's own X-Read and X-Flag-Status headers, not
            ' from Outlook's stored item properties.
            mail.UnRead = message.Headers("X-Read") <> "yes"
            If message.Headers("X-Flag-Status") = "complete" Then mail.FlagStatus = OlFlagStatus.olFlagComplete
            For Each part In message.BodyParts
                If TypeOf part Is TextPart AndAlso Not part.IsAttachment Then Continue For
                Dim data As New MemoryStream()
                Dim name As String
                If TypeOf part Is MessagePart Then
                    DirectCast(part, MessagePart).Message.WriteTo(data)
                    name = If(part.ContentDisposition?.FileName, "message.eml")
                Else
                    DirectCast(part, MimePart).Content.DecodeTo(data)
                    name = If(DirectCast(part, MimePart).FileName, "attachment")
                End If
                mail.Attachments.Items.Add(New Attachment(mail, name, data.ToArray(), If(part.ContentId, "")))
            Next
            Return mail
        End Function

        ''' <summary>The mail as a MIME message; attachments with a content id are inline parts.</summary>
        Friend Function ToMime() As MimeMessage
            Dim builder As New BodyBuilder With {.TextBody = Body}
            If HTMLBody <> "" Then builder.HtmlBody = HTMLBody
            For Each att In Attachments.Items
                Dim part = If(att.ContentId <> "", builder.LinkedResources.Add(att.FileName, att.Data), builder.Attachments.Add(att.FileName, att.Data))
                If att.ContentId <> "" Then part.ContentId = att.ContentId
            Next
            Dim message As New MimeMessage()
            If headers.Count > 0 Then message.Headers.Clear()
            For Each h In headers.Where(Function(x) Not x.Field.StartsWith("Content-") AndAlso x.Field <> "MIME-Version")
                message.Headers.Add(h.Clone())
            Next
            message.Subject = Subject
            message.To.Clear()
            If [To] <> "" Then message.To.AddRange(InternetAddressList.Parse([To]))
            message.Headers.Remove("X-Read")
            message.Headers.Remove("X-Flag-Status")
            If Not UnRead Then message.Headers.Add("X-Read", "yes")
            If FlagStatus = OlFlagStatus.olFlagComplete Then message.Headers.Add("X-Flag-Status", "complete")
            message.Body = builder.ToMessageBody()
            Return message
        End Function

        ''' <summary>
        ''' The save type is ignored and a MIME message is always written, unlike Outlook, where
        ''' olMHTML writes an MHTML page.
        ''' </summary>
        Public Sub SaveAs(path As String, Optional type As OlSaveAsType = OlSaveAsType.olMHTML)
            ToMime().WriteTo(path)
        End Sub

        Public Sub Save()
            If FilePath IsNot Nothing Then ToMime().WriteTo(FilePath)
        End Sub

        Private Sub WriteInto(folderName As String)
            Dim folder = System.IO.Path.Combine(Application.MailboxFolder, folderName)
            Directory.CreateDirectory(folder)
            ToMime().WriteTo(System.IO.Path.Combine(folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".eml"))
        End Sub

        ''' <summary>Sending files the mail in the mailbox's Sent folder.</summary>
        Public Sub Send()
            ' Nothing is transmitted in this stub; the mail is only written as a new file in the
            ' Sent subfolder.
            WriteInto("Sent")
        End Sub

        ''' <summary>Showing a new mail keeps it as a draft.</summary>
        Public Sub Display()
            ' No window opens in this stub; each call writes another copy of the mail into Drafts,
            ' while Outlook shows the item in an inspector.
            WriteInto("Drafts")
        End Sub

        ''' <summary>
        ''' The close mode is ignored here, so olDiscard throws nothing away, unlike Outlook, which
        ''' closes the inspector.
        ''' </summary>
        Public Sub Close(mode As OlInspectorClose)
        End Sub
    End Class

    Public Class Attachments
        Implements IEnumerable
        Private ReadOnly owner As MailItem
        Friend ReadOnly Items As New List(Of Attachment)

        Friend Sub New(owner As MailItem)
            Me.owner = owner
        End Sub

        Public Function Add(source As Object) As Attachment
            Dim att As New Attachment(owner, System.IO.Path.GetFileName(CStr(source)), File.ReadAllBytes(CStr(source)), "")
            Items.Add(att)
            Return att
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Attachment
        Private ReadOnly owner As MailItem
        Public ReadOnly Property FileName As String
        Friend ReadOnly Data As Byte()
        Friend ReadOnly ContentId As String
        Public ReadOnly Property PropertyAccessor As PropertyAccessor

        Friend Sub New(owner As MailItem, fileName As String, data As Byte(), contentId As String)
            Me.owner = owner
            Me.FileName = fileName
            Me.Data = data
            Me.ContentId = contentId
            PropertyAccessor = New PropertyAccessor(Me)
        End Sub

        Public Sub SaveAsFile(path As String)
            File.WriteAllBytes(path, Data)
        End Sub

        Public Sub Delete()
            owner.Attachments.Items.Remove(Me)
        End Sub
    End Class

    Public Class PropertyAccessor
        Private ReadOnly owner As Attachment

        Friend Sub New(owner As Attachment)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' Knows one property: the attachment's content id (PR_ATTACH_CONTENT_ID). As in Outlook, a
        ''' property the attachment doesn't have raises an error.
        ''' </summary>
        Public Function GetProperty(schemaName As String) As Object
            If schemaName.EndsWith("0x3712001F", StringComparison.OrdinalIgnoreCase) AndAlso owner.ContentId <> "" Then Return owner.ContentId
            Throw New COMException("The attachment has no property " & schemaName & ".")
        End Function
    End Class

End Namespace
