Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.IO
Imports System.IO.Compression
Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Public Class frmPesquisaN
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstLogData As System.Windows.Forms.ListBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnCopyResultDetailsf4 As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents rtbRef As System.Windows.Forms.RichTextBox
    Friend WithEvents btnSaveRef As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents FolderTreeView As System.Windows.Forms.TreeView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExecutefull As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtApresentante As System.Windows.Forms.TextBox
    Friend WithEvents txtAreaProcessual As System.Windows.Forms.TextBox
    Friend WithEvents txtUnidadeOrganica As System.Windows.Forms.TextBox
    Friend WithEvents txtMagistrado As System.Windows.Forms.TextBox
    Friend WithEvents txtObservacoes As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtResultDetails1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Created with the form, before the constructor body runs. WithEvents lets handlers declared
    ''' with Handles attach to its events.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New BackgroundWorker


    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before the configuration is
    ''' loaded or the 15-day count is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Definir o caminho base
        Dim baseFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "OJTools", "ExportarEmails")
        Dim configFolder As String = Path.Combine(baseFolder, "config")

        ' Verificar e criar as pastas necessárias
        If Not Directory.Exists(baseFolder) Then Directory.CreateDirectory(baseFolder)
        ' Both folders must exist before config.txt can be written. CreateDirectory also creates
        ' any missing parents, such as OJTools.
        If Not Directory.Exists(configFolder) Then Directory.CreateDirectory(configFolder)

        ' Caminho do ficheiro de configuração
        configFilePath = Path.Combine(configFolder, "config.txt")

        ' Carregar ou criar o ficheiro de configuração
        If File.Exists(configFilePath) Then
            ' Carregar configurações existentes
            LoadConfiguration()
        Else
            ' Criar ficheiro com valores padrão e guardar
            SetDefaultConfigurationValues()
            ' On first run the defaults are written to disk and loaded back, so the form shows the
            ' saved values as later starts, which take the LoadConfiguration branch, do. Only the
            ' file's existence is checked, so an existing empty or damaged file still goes to
            ' LoadConfiguration.
            SaveConfiguration()
            LoadConfiguration()
        End If

        ' Mostrar o número de e-mails nos últimos 15 dias
        DisplayLast15DaysCount()
    End Sub

End Class
