Imports System.IO
Imports System.Windows.Forms
Partial Public Class frmPesquisaN
    Inherits System.Windows.Forms.Form

    ' Configurations
    Public nstrHeaderText, strHeaderUnidadeComarca, strHeaderUnidadeNucleo, strHeaderUnidadeseccao, strGroupEmail As String
    Public strHeaderExport, strHeaderLog, strHeaderQpdf, strHeaderAdmin, strHeaderErrorReport, strHeaderOutput As String
    Public configFile As StreamReader
    Public configFilePath As String

    Friend WithEvents chkEnableHeader As System.Windows.Forms.CheckBox
    Friend WithEvents chkSkipMergePDF As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayReferencia As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayNuipcText As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayDataRegisto As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayUserName As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayUnidadeseccao As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayUnidadeNucleo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayUnidadeComarca As System.Windows.Forms.CheckBox
    Friend WithEvents rdoEmail As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmail1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtstrGroupEmail As System.Windows.Forms.TextBox
    Friend WithEvents chktxtMagistrado As System.Windows.Forms.CheckBox
    Friend WithEvents chktxtObservacoes As System.Windows.Forms.CheckBox
    Friend WithEvents chktxtApresentante As System.Windows.Forms.CheckBox
    Friend WithEvents chktxtAreaProcessual As System.Windows.Forms.CheckBox
    Friend WithEvents chktxtUnidadeOrganica As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Reads the settings file as key=value lines. A key that isn't listed is ignored, and a
    ''' control whose key is missing keeps its current value. The reader is closed even when a
    ''' line throws while it is read.
    ''' </summary>
    Private Sub LoadConfiguration()
        configFile = New StreamReader(configFilePath)
        Try
            While Not configFile.EndOfStream
                ' Every line must contain "=", otherwise reading configLine(1) throws. A value that
                ' itself contains "=" is cut at that character, so "a=b=c" loads as "b".
                Dim configLine() As String = configFile.ReadLine().Split("=")
                Select Case configLine(0)
                    Case "strHeaderUnidadeComarca"
                        txtStrHeaderUnidadeComarca.Text = configLine(1)
                    Case "strHeaderUnidadeNucleo"
                        txtStrHeaderUnidadeNucleo.Text = configLine(1)
                    Case "strHeaderUnidadeseccao"
                        txtStrHeaderUnidadeseccao.Text = configLine(1)
                    Case "strHeaderExport"
                        txtStrHeaderExport.Text = configLine(1)
                    Case "strHeaderLog"
                        txtStrHeaderLog.Text = configLine(1)
                    Case "strHeaderQpdf"
                        txtStrHeaderQpdf.Text = configLine(1)
                    Case "strHeaderAdmin"
                        txtStrHeaderAdmin.Text = configLine(1)
                    Case "strHeaderErrorReport"
                        txtStrHeaderErrorReport.Text = configLine(1)
                    Case "strHeaderOutput"
                        txtStrHeaderOutput.Text = configLine(1)
                    Case "chkEnableHeader"
                        ' An empty value counts as checked. Boolean.Parse accepts "True" or "False" in
                        ' any letter case and throws on anything else. That is why SaveConfiguration
                        ' writes Checked.ToString().
                        chkEnableHeader.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chkSkipMergePDF"
                        chkSkipMergePDF.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chkDisplayUnidadeComarca"
                        chkDisplayUnidadeComarca.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chkDisplayUnidadeNucleo"
                        chkDisplayUnidadeNucleo.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chkDisplayUnidadeseccao"
                        chkDisplayUnidadeseccao.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chkDisplayUserName"
                        chkDisplayUserName.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chkDisplayDataRegisto"
                        chkDisplayDataRegisto.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chkDisplayNuipcText"
                        chkDisplayNuipcText.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chkDisplayReferencia"
                        chkDisplayReferencia.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "strGroupEmail"
                        txtstrGroupEmail.Text = configLine(1)
                    Case "chktxtMagistrado"
                        chktxtMagistrado.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chktxtUnidadeOrganica"
                        chktxtUnidadeOrganica.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chktxtAreaProcessual"
                        chktxtAreaProcessual.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chktxtApresentante"
                        chktxtApresentante.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                    Case "chktxtObservacoes"
                        chktxtObservacoes.Checked = String.IsNullOrEmpty(configLine(1)) OrElse Boolean.Parse(configLine(1))
                End Select
            End While
        Finally
            ' Fermer le fichier de configuration
            configFile.Close()
        End Try

    End Sub

    ''' <summary>
    ''' These are the values used when nothing is loaded. LoadConfiguration replaces each one whose
    ''' key appears in the file.
    ''' </summary>
    Private Sub SetDefaultConfigurationValues()
        txtStrHeaderUnidadeComarca.Text = "Comarca Lisboa Norte"
        txtStrHeaderUnidadeNucleo.Text = "Nucleo Loures"
        txtStrHeaderUnidadeseccao.Text = "Unidade Central(MP)"
        ' The export and qpdf folders live under MyDocuments\AlreVo\ExportarEmails, the same tree
        ' where BtnExecute_Click writes SelectedOption.txt. The log folder is the config folder
        ' under MyDocuments\OJTools\ExportarEmails, where DisplayLast15DaysCount reads log.txt.
        txtStrHeaderExport.Text = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments), "AlreVo", "ExportarEmails", "temp")
        txtStrHeaderLog.Text = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments), "OJTools", "ExportarEmails", "config")
        txtStrHeaderQpdf.Text = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments), "AlreVo", "ExportarEmails", "qpdf")
        txtStrHeaderAdmin.Text = "suporte@ferramentas.example"
        txtStrHeaderErrorReport.Text = "suporte@ferramentas.example"
        ' This has no trailing backslash. SaveConfiguration adds one before writing it out.
        txtStrHeaderOutput.Text = "C:\_HabilusMail"
        chkEnableHeader.Checked = True
        chkDisplayUnidadeComarca.Checked = True
        chkDisplayUnidadeNucleo.Checked = True
        chkDisplayUnidadeseccao.Checked = True
        chkDisplayUserName.Checked = True
        chkDisplayDataRegisto.Checked = True
        chkDisplayNuipcText.Checked = True
        chkDisplayReferencia.Checked = True
        chkSkipMergePDF.Checked = False
        txtstrGroupEmail.Text = ""
        chktxtMagistrado.Checked = True
        chktxtUnidadeOrganica.Checked = True
        chktxtAreaProcessual.Checked = False
        chktxtApresentante.Checked = False
        chktxtObservacoes.Checked = False
    End Sub

    ''' <summary>
    ''' Makes sure a non-empty path ends in a backslash, for example "C:\_HabilusMail" becomes
    ''' "C:\_HabilusMail\". A path that already ends in "\" is returned unchanged, and an empty
    ''' string stays empty. Only "\" is checked, so a path ending in "/" still gets "\" added.
    ''' </summary>
    Private Function AjouterAntislashAuChemin(chemin As String) As String
        Dim antislash As Char = "\"c
        If chemin.Length > 0 AndAlso chemin(chemin.Length - 1) <> antislash Then
            chemin &= antislash
        End If
        Return chemin
    End Function

    ''' <summary>
    ''' Copies the form values into the public fields, then rewrites the settings file. The folder
    ''' paths always end in "\" afterwards, so code that uses these fields can append a file name
    ''' directly.
    ''' </summary>
    Private Sub SaveConfiguration()
        ' Valeurs de configuration
        strHeaderUnidadeComarca = txtStrHeaderUnidadeComarca.Text
        strHeaderUnidadeNucleo = txtStrHeaderUnidadeNucleo.Text
        strHeaderUnidadeseccao = txtStrHeaderUnidadeseccao.Text
        ' Only the four folder paths are normalised. Text values and e-mail addresses are stored
        ' as typed.
        strHeaderExport = AjouterAntislashAuChemin(txtStrHeaderExport.Text)
        strHeaderLog = AjouterAntislashAuChemin(txtStrHeaderLog.Text)
        strHeaderQpdf = AjouterAntislashAuChemin(txtStrHeaderQpdf.Text)
        strHeaderAdmin = txtStrHeaderAdmin.Text
        strHeaderErrorReport = txtStrHeaderErrorReport.Text
        strHeaderOutput = AjouterAntislashAuChemin(txtStrHeaderOutput.Text)
        strGroupEmail = txtstrGroupEmail.Text

        ' Créer le répertoire si nécessaire
        Dim configDirectory As String = Path.GetDirectoryName(configFilePath)
        ' This is outside the Try, so a failure to create the folder goes to the caller without
        ' the error message box.
        If Not Directory.Exists(configDirectory) Then
            Directory.CreateDirectory(configDirectory)
        End If

        ' The order of keys in the file doesn't matter to LoadConfiguration, because it matches
        ' each line by key.
        Try
            ' Écrire les paramètres dans le fichier de configuration
            Using writer As New StreamWriter(configFilePath, False)
                ' Écrire les paramètres de configuration
                writer.WriteLine($"strHeaderUnidadeComarca={strHeaderUnidadeComarca}")
                writer.WriteLine($"strHeaderUnidadeNucleo={strHeaderUnidadeNucleo}")
                writer.WriteLine($"strHeaderUnidadeseccao={strHeaderUnidadeseccao}")
                writer.WriteLine($"strHeaderExport={strHeaderExport}")
                writer.WriteLine($"strHeaderLog={strHeaderLog}")
                writer.WriteLine($"strHeaderQpdf={strHeaderQpdf}")
                writer.WriteLine($"strHeaderAdmin={strHeaderAdmin}")
                writer.WriteLine($"strHeaderErrorReport={strHeaderErrorReport}")
                writer.WriteLine($"strHeaderOutput={strHeaderOutput}")
                writer.WriteLine($"strGroupEmail={strGroupEmail}")
            End Using


            ' Écrire la propriété chkEnableHeader
            ' This writer and every one after it open in append mode. Only the first writer,
            ' opened with False, may truncate, otherwise old settings would pile up at the end of
            ' the file.
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkEnableHeader=" & chkEnableHeader.Checked.ToString())
            End Using

            ' Écrire la propriété chkSkipMergePDF
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkSkipMergePDF=" & chkSkipMergePDF.Checked.ToString())
            End Using

            ' Écrire la propriété chkDisplayUnidadeComarca
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkDisplayUnidadeComarca=" & chkDisplayUnidadeComarca.Checked.ToString())
            End Using

            ' Écrire la propriété chkDisplayUnidadeNucleo
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkDisplayUnidadeNucleo=" & chkDisplayUnidadeNucleo.Checked.ToString())
            End Using

            ' Écrire la propriété chkDisplayUnidadeseccao
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkDisplayUnidadeseccao=" & chkDisplayUnidadeseccao.Checked.ToString())
            End Using

            ' Écrire la propriété chkDisplayUserName
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkDisplayUserName=" & chkDisplayUserName.Checked.ToString())
            End Using

            ' Écrire la propriété chkDisplayDataRegisto
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkDisplayDataRegisto=" & chkDisplayDataRegisto.Checked.ToString())
            End Using

            ' Écrire la propriété chkDisplayNuipcText
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkDisplayNuipcText=" & chkDisplayNuipcText.Checked.ToString())
            End Using

            ' Écrire la propriété chkDisplayReferencia
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chkDisplayReferencia=" & chkDisplayReferencia.Checked.ToString())
            End Using


            ' Écrire la propriété chktxtMagistrado
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chktxtMagistrado=" & chktxtMagistrado.Checked.ToString())
            End Using

            ' Écrire la propriété chktxtUnidadeOrganica
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chktxtUnidadeOrganica=" & chktxtUnidadeOrganica.Checked.ToString())
            End Using


            ' Écrire la propriété chktxtAreaProcessual
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chktxtAreaProcessual=" & chktxtAreaProcessual.Checked.ToString())
            End Using


            ' Écrire la propriété chktxtApresentante
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chktxtApresentante=" & chktxtApresentante.Checked.ToString())
            End Using

            ' Écrire la propriété chktxtObservacoes
            Using writer As New StreamWriter(configFilePath, True)
                writer.WriteLine("chktxtObservacoes=" & chktxtObservacoes.Checked.ToString())
            End Using

            ' The path is shown so the user can find the file that was written.
            MsgBox("Ficheiro de configuração guardado com sucesso." & vbCrLf & vbCrLf & "(" & configFilePath & ")")

        Catch ex As Exception
            MsgBox($"erro {ex.Message}")
        End Try
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Sauvegarder la configuration
        SaveConfiguration()
        ' This runs whether the save succeeded or failed. The form is closed before the ribbon
        ' rescans with FindTextPatterns into a new form, which loads the saved file.
        Me.Close()
        Ribbon1.CurrentInstance.FindTextPatterns(Nothing)
    End Sub

    ''' <summary>
    ''' Opens a new Outlook message to the admin address and then always opens the download page,
    ''' even when Outlook couldn't be started.
    ''' </summary>
    Private Sub Creditos_Click(sender As Object, e As EventArgs) Handles creditos.Click
        Dim strEmail As String = txtStrHeaderAdmin.Text

        ' If CreateObject fails, OLApp stays Nothing and the mail step is skipped instead of
        ' raising an error.
        On Error Resume Next    ' Skip any errors.
        Dim OLApp
        OLApp = CreateObject("Outlook.Application")
        On Error GoTo 0         ' Stop skipping errors.

        If Not OLApp Is Nothing Then
            Dim OlMail
            ' Display only shows the draft; nothing is sent.
            OlMail = OLApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
            With OlMail
                .To = strEmail
                .Subject = "Questão sobre o Suplemento Exportar para PDF"
                .Display
            End With
            OlMail = Nothing
            OLApp = Nothing
        End If
        ' Générer le lien
        Dim Link As String = "https://ferramentas.example/Downloads/"

        ' Ouvrir le lien avec le navigateur par défaut
        Process.Start(Link)
    End Sub

    ''' <summary>
    ''' Replaces the header text with the clipboard text. An empty or non-text clipboard leaves the
    ''' box unchanged.
    ''' </summary>
    Private Sub BtnPasteFromClipboard_Click(sender As Object, e As EventArgs) Handles btnPasteFromClipboard.Click
        ' Vérifier s'il y a du texte dans le presse-papier
        If Clipboard.ContainsText() Then
            ' Récupérer le texte du presse-papier
            Dim clipboardText As String = Clipboard.GetText()

            If Not String.IsNullOrEmpty(clipboardText) Then
                ' Remplacer la valeur actuelle de la textbox par le texte du presse-papier
                txtnstrHeaderText.Text = clipboardText
            End If
        End If
    End Sub


    Private Sub LstResults_Click(sender As Object, e As EventArgs) Handles lstResults.Click
        ' SelectedIndex is -1 when the click lands on no item.
        If lstResults.SelectedIndex >= 0 Then
            txtResultDetails.Text = lstResults.Items.Item(lstResults.SelectedIndex).ToString
        End If
    End Sub

    ''' <summary>
    ''' Replaces each character below code 32 (tab, CR, LF and other control characters) with a
    ''' space, so the length is kept. For example "a" &amp; vbTab &amp; "b" becomes "a b" and stays
    ''' 3 characters long. Mid is 1-based, which is why the loop runs from 1 to Length.
    ''' </summary>
    Private Function CleanText(inputText As String) As String
        Dim cleanedText As String = ""
        For i As Integer = 1 To inputText.Length
            If Asc(Mid(inputText, i, 1)) >= 32 Then
                cleanedText &= Mid(inputText, i, 1)
            Else
                cleanedText &= " "
            End If
        Next
        Return cleanedText
    End Function

    ' Fonction pour nettoyer un nom de fichier des caractères invalides
    Private Function CleanFileName(fileName As String) As String
        ' The doubled quote is one character in the literal, so nine characters are removed: \ / :
        ' * ? " < > |
        Dim invalidChars As String = "\/:*?""<>|"
        For i As Integer = 1 To invalidChars.Length
            ' Each character is removed, not replaced, so "a/b:c" becomes "abc". A name made only
            ' of these characters becomes empty.
            fileName = fileName.Replace(Mid(invalidChars, i, 1), "")
        Next
        Return fileName
    End Function


    ''' <summary>
    ''' Same rule as the header paste, but this one targets the details box.
    ''' </summary>
    Private Sub BtnPasteFromClipboard1_Click(sender As Object, e As EventArgs) Handles btnPasteFromClipboard1.Click
        ' Vérifier s'il y a du texte dans le presse-papier
        If Clipboard.ContainsText() Then
            ' Récupérer le texte du presse-papier
            Dim clipboardText As String = Clipboard.GetText()

            If Not String.IsNullOrEmpty(clipboardText) Then
                ' Remplacer la valeur actuelle de la textbox par le texte du presse-papier
                txtResultDetails.Text = clipboardText
            End If
        End If
    End Sub
    Private Sub BtnCopyResultDetails_Click(sender As Object, e As EventArgs) Handles btnCopyResultDetails.Click, btnCopyResultDetailsf4.Click, btnCopyResultDetails1.Click
        If Not String.IsNullOrEmpty(txtResultDetails.Text) Then
            Clipboard.SetText(txtResultDetails.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the NUIPC copy buttons, for the reference.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click
        CopyText(txtResultDetailsRef.Text)
    End Sub

    Private Sub CmdCopyNuipc_Click(sender As Object, e As EventArgs) Handles cmdCopyNuipc.Click
        CopyText(txtNuipc.Text)
    End Sub

    Private Sub CmdCopyNstrHeader_Click(sender As Object, e As EventArgs) Handles cmdCopyNstrHeader.Click
        CopyText(txtNstrHeader.Text)
    End Sub

    Private Sub CmdCopyassunto_Click(sender As Object, e As EventArgs) Handles cmdCopyassunto.Click
        CopyText(lblSubject.Text)
    End Sub

    Private Sub CopyText(text As String)
        If Not String.IsNullOrEmpty(text) Then
            Clipboard.SetText(text)
        End If
    End Sub

    ''' <summary>
    ''' Fills the screens from the files the program writes: Historico from registo.txt, the
    ''' detection patterns from regex_ref.txt, the HabilusMail tree and the mode last used. A file
    ''' that doesn't exist yet leaves its screen empty.
    ''' </summary>
    Private Sub FrmPesquisaN_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim registoPath As String = Path.Combine(Path.GetDirectoryName(configFilePath), "registo.txt")
        If File.Exists(registoPath) Then
            Dim lines As String() = File.ReadAllLines(registoPath)
            lstLogData.Items.AddRange(lines.Skip(Math.Max(0, lines.Length - 100)).ToArray())
            If lines.Length > 0 Then
                ' "dd-MM-yyyy HH:mm,NUIPC,reference,subject": the subject may itself hold commas.
                Dim latest As String() = lines(lines.Length - 1).Split(New Char() {","c}, 4)
                lblTime.Text = latest(0).Split(" "c)(0)
                lblDate.Text = latest(0).Split(" "c)(1)
                txtNuipc.Text = latest(1)
                txtNstrHeader.Text = latest(2)
                lblSubject.Text = latest(3)
            End If
        End If

        Dim refPath As String = Path.Combine(Path.GetDirectoryName(configFilePath), "regex_ref.txt")
        If File.Exists(refPath) Then rtbRef.Text = File.ReadAllText(refPath)

        ShowOutputFolder()

        Dim optionPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "AlreVo", "ExportarEmails", "config", "SelectedOption.txt")
        If File.Exists(optionPath) Then
            Select Case File.ReadAllText(optionPath)
                Case "Print"
                    rdoPrint.Checked = True
                Case "Email"
                    rdoEmail.Checked = True
                Case "Email1"
                    rdoEmail1.Checked = True
                Case "DontPrint"
                    rdoDontPrint.Checked = True
            End Select
        End If
    End Sub

    Private Sub BtnSaveRef_Click(sender As Object, e As EventArgs) Handles btnSaveRef.Click
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(configFilePath), "regex_ref.txt"), rtbRef.Text)
    End Sub

    ''' <summary>
    ''' Shows the files of the HabilusMail (output) folder.
    ''' </summary>
    Private Sub ShowOutputFolder()
        FolderTreeView.Nodes.Clear()
        If Not Directory.Exists(txtStrHeaderOutput.Text) Then Exit Sub
        Dim folderNode As TreeNode = FolderTreeView.Nodes.Add(txtStrHeaderOutput.Text)
        For Each filePath As String In Directory.GetFiles(txtStrHeaderOutput.Text)
            folderNode.Nodes.Add(Path.GetFileName(filePath))
        Next
        folderNode.Expand()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Directory.Exists(txtStrHeaderOutput.Text) Then
            For Each filePath As String In Directory.GetFiles(txtStrHeaderOutput.Text)
                File.Delete(filePath)
            Next
        End If
        ShowOutputFolder()
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Close()
    End Sub

    ''' <summary>
    ''' All four buttons are reset first so that only the checked one stays green. With none
    ''' checked, all stay at the default color.
    ''' </summary>
    Private Sub UpdateRadioButtonColors()
        ' Réinitialise la couleur de fond par défaut
        rdoPrint.BackColor = SystemColors.Control
        rdoEmail.BackColor = SystemColors.Control
        rdoEmail1.BackColor = SystemColors.Control
        rdoDontPrint.BackColor = SystemColors.Control

        ' Définit la couleur de fond sur vert (ou votre couleur préférée) pour le radiobutton sélectionné
        If rdoPrint.Checked Then
            rdoPrint.BackColor = Color.LightGreen
        ElseIf rdoEmail.Checked Then
            rdoEmail.BackColor = Color.LightGreen
        ElseIf rdoEmail1.Checked Then
            rdoEmail1.BackColor = Color.LightGreen
        ElseIf rdoDontPrint.Checked Then
            rdoDontPrint.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Runs the chosen mode, then records it in SelectedOption.txt. If no option is checked,
    ''' nothing runs and nothing is written.
    ''' </summary>
    Private Sub BtnExecute_Click(sender As Object, e As EventArgs) Handles btnExecute.Click
        ' Stocker les valeurs des textbox dans des variables
        ' Stored in the public field before the export is called, so the header text is already
        ' set while it runs.
        nstrHeaderText = txtnstrHeaderText.Text
        Dim selectedOption As String = ""
        If rdoPrint.Checked Then
            selectedOption = "Print"
            ' Code à exécuter lorsque rdoPrint.Checked est  true
            SaveAndMergeEmails()
            ' Only the Print mode prints after merging.
            PrintExportedPDF()
            Me.Close()
        ElseIf rdoEmail.Checked Then
            ' This is the only mode that leaves the form open after running.
            selectedOption = "Email"
            ' Code à exécuter lorsque rdoEmail.Checked est true
            SaveAndMergeEmails()
        ElseIf rdoEmail1.Checked Then
            selectedOption = "Email1"
            ' Code à exécuter lorsque rdoEmail1.Checked est true
            SaveAndMergeEmails()
            Me.Close()
        ElseIf rdoDontPrint.Checked Then
            selectedOption = "DontPrint"
            '  Code à exécuter lorsque rdoDontPrint.Checked est true
            SaveAndMergeEmails()
            Me.Close()
        Else
            '   Aucune option n'est cochée, faire une action appropriée ou afficher un message d'erreur
            MsgBox("Por favor, marque uma opção.")
            ' Leaves before the file is written, so the previous recorded mode is kept.
            Exit Sub
        End If

        ' Définir le chemin du fichier texte
        Dim directoryPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "AlreVo", "ExportarEmails", "config")
        ' This local hides the field of the same name, so the settings file path is not changed
        ' here.
        Dim configFilePath As String = Path.Combine(directoryPath, "SelectedOption.txt")

        ' Créer le répertoire si nécessaire
        If Not Directory.Exists(directoryPath) Then
            Directory.CreateDirectory(directoryPath)
        End If

        ' Écrire la valeur de selectedOption dans le fichier texte
        File.WriteAllText(configFilePath, selectedOption)
        UpdateRadioButtonColors()
    End Sub


    ''' <summary>
    ''' Same flow as BtnExecute_Click, plus a call to Executefull after the mode is recorded.
    ''' </summary>
    Private Sub BtnExecutefull_Click(sender As Object, e As EventArgs) Handles btnExecutefull.Click
        ' Stocker les valeurs des textbox dans des variables
        nstrHeaderText = txtnstrHeaderText.Text
        Dim selectedOption As String = ""
        If rdoPrint.Checked Then
            selectedOption = "Print"
            ' Code à exécuter lorsque rdoPrint.Checked est  true
            SaveAndMergeEmails()
            PrintExportedPDF()
            Me.Close()
        ElseIf rdoEmail.Checked Then
            selectedOption = "Email"
            SaveAndMergeEmails()
        ElseIf rdoEmail1.Checked Then
            selectedOption = "Email1"
            SaveAndMergeEmails()
            Me.Close()
        ElseIf rdoDontPrint.Checked Then
            selectedOption = "DontPrint"
            SaveAndMergeEmails()
            Me.Close()
        Else
            '   Aucune option n'est cochée, faire une action appropriée ou afficher un message d'erreur
            MsgBox("Por favor, marque uma opção.")
            Exit Sub
        End If

        ' Définir le chemin du fichier texte
        Dim directoryPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "AlreVo", "ExportarEmails", "config")
        Dim configFilePath As String = Path.Combine(directoryPath, "SelectedOption.txt")

        ' Créer le répertoire si nécessaire
        If Not Directory.Exists(directoryPath) Then
            Directory.CreateDirectory(directoryPath)
        End If

        ' Écrire la valeur de selectedOption dans le fichier texte
        File.WriteAllText(configFilePath, selectedOption)
        ' Runs after SelectedOption.txt has been written with the new mode, and in most modes
        ' after Me.Close.
        Executefull()
        UpdateRadioButtonColors()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button that was cleared and the one that was checked. The
    ''' colors are rebuilt from scratch each time, so the second call gives the same result.
    ''' </summary>
    Private Sub rdoPrint_CheckedChanged(sender As Object, e As EventArgs) Handles rdoPrint.CheckedChanged
        ' Appelez la méthode pour mettre à jour les couleurs des boutons radio
        UpdateRadioButtonColors()
    End Sub

    Private Sub rdoEmail_CheckedChanged(sender As Object, e As EventArgs) Handles rdoEmail.CheckedChanged
        ' Appelez la méthode pour mettre à jour les couleurs des boutons radio
        UpdateRadioButtonColors()
    End Sub

    Private Sub rdoEmail1_CheckedChanged(sender As Object, e As EventArgs) Handles rdoEmail1.CheckedChanged
        ' Appelez la méthode pour mettre à jour les couleurs des boutons radio
        UpdateRadioButtonColors()
    End Sub

    Private Sub rdoDontPrint_CheckedChanged(sender As Object, e As EventArgs) Handles rdoDontPrint.CheckedChanged
        ' Appelez la méthode pour mettre à jour les couleurs des boutons radio
        UpdateRadioButtonColors()
    End Sub

End Class
