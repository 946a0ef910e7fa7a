Partial Public Class frmPesquisaN
    Inherits Form

    ' Declared with DllImport, which passes vbNullString as NULL.
    <System.Runtime.InteropServices.DllImport("shell32.dll", EntryPoint:="ShellExecuteA")>
    Private Shared Function ShellExecute(ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    End Function

    Private Sub PrintExportedPDF()

        Dim strHeaderExport As String = txtStrHeaderExport.Text
        ' No separator is added, so a folder typed in the text box must end with a path
        ' separator.
        Dim strfilename As String = strHeaderExport + nstrHeaderText + ".pdf"

        ' Verificar se o arquivo é um PDF
        If System.IO.Path.GetExtension(strfilename) = ".pdf" Then
            ' Imprimir o documento na impressora padrao de pdf
            ShellExecute(0, "print", strfilename, vbNullString, vbNullString, vbHide)
            ' Blocks the calling thread, so the form freezes while printing starts.
            WaitSeconds(5)
        End If

    End Sub

    Private Sub WaitSeconds(Seconds As Integer)

        System.Threading.Thread.Sleep(Seconds * 1000)

    End Sub

End Class
