' Fills several text boxes on the form by running external scripts one after another; each script
' is expected to leave text on the clipboard and then write a status file. Btnsync_Click disables
' two buttons and awaits AutoTask once per script in a fixed order. AutoTask clears the clipboard,
' starts the script, reads the clipboard into the target box, then waits for and deletes the
' status file. Clipboard and control access is routed to the UI thread, and errors are appended to
' a log beside configFilePath. MoveAudioVideoFiles is a separate helper that moves media files by
' extension.
Imports System.Diagnostics
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading.Tasks
Imports System.Windows.Forms

Partial Public Class frmPesquisaN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the top level of sourceFolder is scanned, because GetFiles is called without a search
    ''' option.
    ''' </summary>
    Private Sub MoveAudioVideoFiles(sourceFolder As String, destFolder As String)
        ' Lista de extensões de arquivos de áudio e vídeo
        Dim audioVideoExtensions As String() = {".mp4", ".mkv", ".flv", ".avi", ".wmv", ".mp3", ".wav", ".flac", ".aac", ".ogg", ".mov", ".m4v", ".3gp", ".webm", ".mpeg", ".mpg", ".vob", ".ogv", ".rm", ".rmvb",
                                           ".asf", ".ts", ".divx", ".dat", ".swf", ".mts", ".m2ts", ".dv", ".wma", ".m4a", ".alac", ".aiff", ".dsd", ".mid", ".midi", ".ra", ".ape", ".opus", ".amr",
                                           ".ac3", ".au", ".mp2", ".pcm"}

        ' Lista para armazenar os nomes dos arquivos que serão processados
        Dim filesToProcess As New List(Of String)

        ' Filtrar os arquivos de áudio e vídeo
        For Each filePath In Directory.GetFiles(sourceFolder)
            ' ToLower makes the match case-insensitive, so "Clip.MP4" gives ".mp4" and is moved; a
            ' file with no extension yields an empty extension and is never matched.
            If audioVideoExtensions.Contains(Path.GetExtension(filePath).ToLower()) Then
                filesToProcess.Add(filePath)
            End If
        Next

        ' Mover os arquivos de áudio e vídeo para a pasta destino
        For Each filePath In filesToProcess
            Dim newFilePath As String = Path.Combine(destFolder, Path.GetFileName(filePath))

            ' Verificar se o arquivo de destino já existe
            If File.Exists(newFilePath) Then
                ' Deletar o arquivo de destino, se existir
                File.Delete(newFilePath)
            End If

            ' File.Move throws when the target exists, so the delete above lets a same-named file
            ' replace the older copy in destFolder.
            File.Move(filePath, newFilePath)
        Next
    End Sub

    Private Sub ClearClipboard()
        ' The clipboard needs the UI thread, and AutoTask calls this through Task.Run, so the call
        ' is marshalled back.
        InvokeOnMainThread(Sub() Clipboard.Clear())
    End Sub

    Private Function ReadClipboardText() As String
        Dim clipboardText As String
        If Me.InvokeRequired Then
            ' Invoke returns Object, hence the cast back to String.
            clipboardText = DirectCast(Me.Invoke(New Func(Of String)(Function() Clipboard.GetText())), String)
        Else
            clipboardText = Clipboard.GetText()
        End If
        Return clipboardText
    End Function

    Private Async Function AutoTask(scriptName As String, statusFileName As String, targetTextBox As TextBox) As Task
        Try
            ' The clipboard is cleared first so text left by an earlier script is not read as this
            ' script's result.
            Await Task.Run(AddressOf ClearClipboard)

            Dim scriptPath As String = GetScriptPath(scriptName)
            If String.IsNullOrEmpty(scriptPath) OrElse Not File.Exists(scriptPath) Then
                Throw New FileNotFoundException($"Script '{scriptName}' not found.")
            End If
            ' The script is not waited on; disposing only releases the process handle, and a
            ' Nothing result is skipped by the null-conditional.
            Process.Start(scriptPath)?.Dispose()
            ' This fixed one-second pause is the only wait before the clipboard is read, so a
            ' slower script leaves the box empty or with partial text.
            Await Task.Delay(1000)
            Dim scriptText As String = Await GetClipboardTextAsync()
            InvokeOnMainThread(Sub() targetTextBox.Text = scriptText)
            Dim statusFilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OJTools", "ExportarEmails", "temp", statusFileName)
            ' The task waits for the script to write its status file, checked every 100 ms, for at
            ' most 10 seconds: a script that fails or never writes it is logged as timed out.
            Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
            While Not File.Exists(statusFilePath)
                If DateTime.Now > deadline Then Throw New TimeoutException($"Script '{scriptName}' did not write '{statusFileName}'.")
                Await Task.Delay(100)
            End While
            ' Deleting the status file makes the next run wait for a freshly written one.
            File.Delete(statusFilePath)
        Catch ex As Exception
            ' Errors are logged and swallowed here, so Btnsync_Click goes on to the next script.
            LogError(ex.ToString())
        End Try
    End Function

    Private Async Function GetClipboardTextAsync() As Task(Of String)
        Try
            ' If reading fails, the error is logged and the function falls through, returning
            ' Nothing.
            Return Await Task.Run(Of String)(AddressOf ReadClipboardText)
        Catch ex As Exception
            LogError(ex.ToString())
        End Try
    End Function

    ''' <summary>
    ''' Appends a dated line to config\error_log.txt.
    ''' </summary>
    Private Sub LogError(message As String)
        Dim logFilePath As String = Path.Combine(Path.GetDirectoryName(configFilePath), "error_log.txt")
        File.AppendAllText(logFilePath, DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss") & " - " & message & Environment.NewLine)
    End Sub

    Private Function GetScriptPath(scriptName As String) As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OJTools", "ExportarEmails", "scripts", scriptName)
    End Function

    Private Sub InvokeOnMainThread(action As Action)
        If Me.InvokeRequired Then
            Me.Invoke(action)
        Else
            action()
        End If
    End Sub

    Private Async Sub Btnsync_Click(sender As Object, e As EventArgs) Handles btnsync.Click
        Try
            btnExecutefull.Enabled = False
            btnExecute.Enabled = False
            ' Each call is awaited before the next starts, so only one script uses the clipboard
            ' at a time.
            Await AutoTask("sc_referencia1.exe", "status_referencia.txt", txtnstrHeaderText)
            Await AutoTask("sc_nuipc1.exe", "status_nuipc.txt", txtResultDetails)
            txtResultDetails1.Text = txtResultDetails.Text
            Await AutoTask("SCMagistrado.exe", "status_SCMagistrado.txt", txtMagistrado)
            Await AutoTask("SCUnidadeOrganicaV1.exe", "status_SCUnidadeOrganicaV1.txt", txtUnidadeOrganica)
            Await AutoTask("SCAreaProcessual.exe", "status_SCAreaProcessual.txt", txtAreaProcessual)
            Await AutoTask("SCApresentante.exe", "status_SCApresentante.txt", txtApresentante)
            Await AutoTask("SCObservacoes.exe", "status_SCObservacoes.txt", txtObservacoes)
        Catch ex As Exception
            LogError(ex.ToString())
        Finally
            ' The Finally block re-enables both buttons even if a step throws.
            btnExecutefull.Enabled = True
            btnExecute.Enabled = True
        End Try
    End Sub

End Class
