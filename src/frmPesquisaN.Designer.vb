Partial Class frmPesquisaN
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPesquisaN))
		Me.Label1 = New System.Windows.Forms.Label()
		Me.rdoDontPrint = New System.Windows.Forms.RadioButton()
		Me.rdoPrint = New System.Windows.Forms.RadioButton()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtnstrHeaderText = New System.Windows.Forms.TextBox()
		Me.txtResultDetails = New System.Windows.Forms.TextBox()
		Me.btnPasteFromClipboard = New System.Windows.Forms.Button()
		Me.btnPasteFromClipboard1 = New System.Windows.Forms.Button()
		Me.lstResults = New System.Windows.Forms.ListBox()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.btnExecute = New System.Windows.Forms.Button()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.GroupBox4 = New System.Windows.Forms.GroupBox()
		Me.btnExecutefull = New System.Windows.Forms.Button()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.txtResultDetails1 = New System.Windows.Forms.TextBox()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.chktxtObservacoes = New System.Windows.Forms.CheckBox()
		Me.chktxtApresentante = New System.Windows.Forms.CheckBox()
		Me.chktxtAreaProcessual = New System.Windows.Forms.CheckBox()
		Me.chktxtUnidadeOrganica = New System.Windows.Forms.CheckBox()
		Me.chktxtMagistrado = New System.Windows.Forms.CheckBox()
		Me.txtObservacoes = New System.Windows.Forms.TextBox()
		Me.txtApresentante = New System.Windows.Forms.TextBox()
		Me.txtAreaProcessual = New System.Windows.Forms.TextBox()
		Me.txtUnidadeOrganica = New System.Windows.Forms.TextBox()
		Me.txtMagistrado = New System.Windows.Forms.TextBox()
		Me.btnsync = New System.Windows.Forms.Button()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.rdoEmail1 = New System.Windows.Forms.RadioButton()
		Me.rdoEmail = New System.Windows.Forms.RadioButton()
		Me.FolderTreeView = New System.Windows.Forms.TreeView()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.btnCopyResultDetailsf4 = New System.Windows.Forms.Button()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.btnCopyResultDetails = New System.Windows.Forms.Button()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.lstResultsRef = New System.Windows.Forms.ListBox()
		Me.btnCopyResultDetails1 = New System.Windows.Forms.Button()
		Me.txtResultDetailsRef = New System.Windows.Forms.TextBox()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.Tab2 = New System.Windows.Forms.TabControl()
		Me.TabPage3 = New System.Windows.Forms.TabPage()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.txtstrGroupEmail = New System.Windows.Forms.TextBox()
		Me.chkDisplayReferencia = New System.Windows.Forms.CheckBox()
		Me.chkDisplayNuipcText = New System.Windows.Forms.CheckBox()
		Me.chkDisplayDataRegisto = New System.Windows.Forms.CheckBox()
		Me.chkDisplayUserName = New System.Windows.Forms.CheckBox()
		Me.chkDisplayUnidadeseccao = New System.Windows.Forms.CheckBox()
		Me.chkDisplayUnidadeNucleo = New System.Windows.Forms.CheckBox()
		Me.chkDisplayUnidadeComarca = New System.Windows.Forms.CheckBox()
		Me.chkSkipMergePDF = New System.Windows.Forms.CheckBox()
		Me.chkEnableHeader = New System.Windows.Forms.CheckBox()
		Me.txtStrHeaderUnidadeComarca = New System.Windows.Forms.TextBox()
		Me.lblStrHeaderUnidadeComarca = New System.Windows.Forms.Label()
		Me.lblStrHeaderUnidadeNucleo = New System.Windows.Forms.Label()
		Me.lblStrHeaderUnidadeseccao = New System.Windows.Forms.Label()
		Me.txtStrHeaderUnidadeseccao = New System.Windows.Forms.TextBox()
		Me.txtStrHeaderUnidadeNucleo = New System.Windows.Forms.TextBox()
		Me.TabPage4 = New System.Windows.Forms.TabPage()
		Me.txtStrHeaderOutput = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtStrHeaderExport = New System.Windows.Forms.TextBox()
		Me.txtStrHeaderQpdf = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtStrHeaderLog = New System.Windows.Forms.TextBox()
		Me.TabPage8 = New System.Windows.Forms.TabPage()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.btnSaveRef = New System.Windows.Forms.Button()
		Me.rtbRef = New System.Windows.Forms.RichTextBox()
		Me.TabPage5 = New System.Windows.Forms.TabPage()
		Me.txtStrHeaderAdmin = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.txtStrHeaderErrorReport = New System.Windows.Forms.TextBox()
		Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.creditos = New System.Windows.Forms.Label()
		Me.btnSave = New System.Windows.Forms.Button()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.TabPage6 = New System.Windows.Forms.TabPage()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.TabPage7 = New System.Windows.Forms.TabPage()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.cmdCopyNstrHeader = New System.Windows.Forms.Button()
		Me.cmdCopyNuipc = New System.Windows.Forms.Button()
		Me.cmdCopyassunto = New System.Windows.Forms.Button()
		Me.lstLogData = New System.Windows.Forms.ListBox()
		Me.lblDate = New System.Windows.Forms.Label()
		Me.lblTime = New System.Windows.Forms.Label()
		Me.txtNstrHeader = New System.Windows.Forms.TextBox()
		Me.txtNuipc = New System.Windows.Forms.TextBox()
		Me.lblSubject = New System.Windows.Forms.Label()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.Tab2.SuspendLayout()
		Me.TabPage3.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.TabPage8.SuspendLayout()
		Me.TabPage5.SuspendLayout()
		Me.TabPage6.SuspendLayout()
		Me.TabPage7.SuspendLayout()
		Me.SuspendLayout()
		'Label1
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.MenuHighlight
		Me.Label1.Location = New System.Drawing.Point(14, 10)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(157, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Escolha uma das opções"
		'rdoDontPrint
		Me.rdoDontPrint.BackColor = System.Drawing.Color.Transparent
		Me.rdoDontPrint.Checked = True
		Me.rdoDontPrint.Cursor = System.Windows.Forms.Cursors.Hand
		Me.rdoDontPrint.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.rdoDontPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.rdoDontPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rdoDontPrint.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rdoDontPrint.ForeColor = System.Drawing.Color.MidnightBlue
		Me.rdoDontPrint.Location = New System.Drawing.Point(21, 24)
		Me.rdoDontPrint.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.rdoDontPrint.Name = "rdoDontPrint"
		Me.rdoDontPrint.Size = New System.Drawing.Size(302, 25)
		Me.rdoDontPrint.TabIndex = 1
		Me.rdoDontPrint.TabStop = True
		Me.rdoDontPrint.Text = "Registar"
		Me.rdoDontPrint.UseVisualStyleBackColor = False
		'rdoPrint
		Me.rdoPrint.BackColor = System.Drawing.Color.Transparent
		Me.rdoPrint.Cursor = System.Windows.Forms.Cursors.Hand
		Me.rdoPrint.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.rdoPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.rdoPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rdoPrint.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rdoPrint.ForeColor = System.Drawing.Color.MidnightBlue
		Me.rdoPrint.Location = New System.Drawing.Point(21, 84)
		Me.rdoPrint.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.rdoPrint.Name = "rdoPrint"
		Me.rdoPrint.Size = New System.Drawing.Size(302, 25)
		Me.rdoPrint.TabIndex = 2
		Me.rdoPrint.Text = "Registar / Imprimir"
		Me.rdoPrint.UseVisualStyleBackColor = False
		'Label2
		Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
		Me.Label2.Location = New System.Drawing.Point(9, 34)
		Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(302, 23)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Exportar NUIPC "
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'Label3
		Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
		Me.Label3.Location = New System.Drawing.Point(15, 25)
		Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(303, 21)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Importar Numero Registro"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'txtnstrHeaderText
		Me.txtnstrHeaderText.BackColor = System.Drawing.Color.AliceBlue
		Me.txtnstrHeaderText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtnstrHeaderText.Location = New System.Drawing.Point(160, 106)
		Me.txtnstrHeaderText.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtnstrHeaderText.Name = "txtnstrHeaderText"
		Me.txtnstrHeaderText.Size = New System.Drawing.Size(158, 25)
		Me.txtnstrHeaderText.TabIndex = 5
		'txtResultDetails
		Me.txtResultDetails.BackColor = System.Drawing.Color.AliceBlue
		Me.txtResultDetails.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtResultDetails.Location = New System.Drawing.Point(9, 137)
		Me.txtResultDetails.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtResultDetails.Name = "txtResultDetails"
		Me.txtResultDetails.Size = New System.Drawing.Size(302, 25)
		Me.txtResultDetails.TabIndex = 6
		'btnPasteFromClipboard
		Me.btnPasteFromClipboard.BackColor = System.Drawing.SystemColors.ControlLight
		Me.btnPasteFromClipboard.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnPasteFromClipboard.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.btnPasteFromClipboard.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnPasteFromClipboard.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPasteFromClipboard.ForeColor = System.Drawing.Color.Indigo
		Me.btnPasteFromClipboard.Location = New System.Drawing.Point(13, 49)
		Me.btnPasteFromClipboard.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnPasteFromClipboard.Name = "btnPasteFromClipboard"
		Me.btnPasteFromClipboard.Size = New System.Drawing.Size(99, 29)
		Me.btnPasteFromClipboard.TabIndex = 7
		Me.btnPasteFromClipboard.Text = "Colar"
		Me.btnPasteFromClipboard.UseVisualStyleBackColor = False
		'btnPasteFromClipboard1
		Me.btnPasteFromClipboard1.BackColor = System.Drawing.SystemColors.ControlLight
		Me.btnPasteFromClipboard1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnPasteFromClipboard1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.btnPasteFromClipboard1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnPasteFromClipboard1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPasteFromClipboard1.ForeColor = System.Drawing.Color.Indigo
		Me.btnPasteFromClipboard1.Location = New System.Drawing.Point(8, 95)
		Me.btnPasteFromClipboard1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnPasteFromClipboard1.Name = "btnPasteFromClipboard1"
		Me.btnPasteFromClipboard1.Size = New System.Drawing.Size(99, 29)
		Me.btnPasteFromClipboard1.TabIndex = 9
		Me.btnPasteFromClipboard1.Text = "Colar"
		Me.btnPasteFromClipboard1.UseVisualStyleBackColor = False
		'lstResults
		Me.lstResults.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.lstResults.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstResults.FormattingEnabled = True
		Me.lstResults.ItemHeight = 17
		Me.lstResults.Location = New System.Drawing.Point(9, 169)
		Me.lstResults.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.lstResults.Name = "lstResults"
		Me.lstResults.Size = New System.Drawing.Size(302, 72)
		Me.lstResults.TabIndex = 10
		'Button4
		Me.Button4.BackColor = System.Drawing.Color.Black
		Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Button4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button4.ForeColor = System.Drawing.Color.OrangeRed
		Me.Button4.Location = New System.Drawing.Point(9, 84)
		Me.Button4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(318, 39)
		Me.Button4.TabIndex = 11
		Me.Button4.Text = "Sair"
		Me.Button4.UseVisualStyleBackColor = False
		'btnExecute
		Me.btnExecute.BackColor = System.Drawing.Color.Black
		Me.btnExecute.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnExecute.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.btnExecute.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnExecute.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnExecute.ForeColor = System.Drawing.Color.MediumTurquoise
		Me.btnExecute.Location = New System.Drawing.Point(7, 27)
		Me.btnExecute.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnExecute.Name = "btnExecute"
		Me.btnExecute.Size = New System.Drawing.Size(148, 39)
		Me.btnExecute.TabIndex = 12
		Me.btnExecute.Text = "Exportar"
		Me.btnExecute.UseVisualStyleBackColor = False
		'TabControl1
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Controls.Add(Me.TabPage6)
		Me.TabControl1.Controls.Add(Me.TabPage7)
		Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabControl1.Location = New System.Drawing.Point(6, 10)
		Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(719, 728)
		Me.TabControl1.TabIndex = 13
		'TabPage1
		Me.TabPage1.BackColor = System.Drawing.Color.SeaShell
		Me.TabPage1.Controls.Add(Me.GroupBox4)
		Me.TabPage1.Controls.Add(Me.GroupBox3)
		Me.TabPage1.Controls.Add(Me.Label13)
		Me.TabPage1.Controls.Add(Me.Label17)
		Me.TabPage1.Controls.Add(Me.Label15)
		Me.TabPage1.Controls.Add(Me.GroupBox2)
		Me.TabPage1.Controls.Add(Me.FolderTreeView)
		Me.TabPage1.Controls.Add(Me.Button3)
		Me.TabPage1.Controls.Add(Me.GroupBox1)
		Me.TabPage1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage1.ForeColor = System.Drawing.Color.Indigo
		Me.TabPage1.Location = New System.Drawing.Point(4, 26)
		Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage1.Size = New System.Drawing.Size(711, 698)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Exportar Email"
		'GroupBox4
		Me.GroupBox4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.GroupBox4.BackColor = System.Drawing.Color.PapayaWhip
		Me.GroupBox4.Controls.Add(Me.btnExecutefull)
		Me.GroupBox4.Controls.Add(Me.btnExecute)
		Me.GroupBox4.Controls.Add(Me.Button4)
		Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox4.ForeColor = System.Drawing.Color.Purple
		Me.GroupBox4.Location = New System.Drawing.Point(364, 485)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(330, 137)
		Me.GroupBox4.TabIndex = 42
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "4-Exportar Email/Anexos para PDF"
		'btnExecutefull
		Me.btnExecutefull.BackColor = System.Drawing.Color.Black
		Me.btnExecutefull.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnExecutefull.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.btnExecutefull.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnExecutefull.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnExecutefull.ForeColor = System.Drawing.Color.MediumSpringGreen
		Me.btnExecutefull.Location = New System.Drawing.Point(179, 27)
		Me.btnExecutefull.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnExecutefull.Name = "btnExecutefull"
		Me.btnExecutefull.Size = New System.Drawing.Size(148, 39)
		Me.btnExecutefull.TabIndex = 39
		Me.btnExecutefull.Text = "Exportar e Anexar"
		Me.btnExecutefull.UseVisualStyleBackColor = False
		'GroupBox3
		Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.GroupBox3.BackColor = System.Drawing.Color.PapayaWhip
		Me.GroupBox3.Controls.Add(Me.Label26)
		Me.GroupBox3.Controls.Add(Me.txtResultDetails1)
		Me.GroupBox3.Controls.Add(Me.Label25)
		Me.GroupBox3.Controls.Add(Me.Label24)
		Me.GroupBox3.Controls.Add(Me.Label23)
		Me.GroupBox3.Controls.Add(Me.Label22)
		Me.GroupBox3.Controls.Add(Me.Label21)
		Me.GroupBox3.Controls.Add(Me.Label20)
		Me.GroupBox3.Controls.Add(Me.chktxtObservacoes)
		Me.GroupBox3.Controls.Add(Me.chktxtApresentante)
		Me.GroupBox3.Controls.Add(Me.chktxtAreaProcessual)
		Me.GroupBox3.Controls.Add(Me.chktxtUnidadeOrganica)
		Me.GroupBox3.Controls.Add(Me.chktxtMagistrado)
		Me.GroupBox3.Controls.Add(Me.txtObservacoes)
		Me.GroupBox3.Controls.Add(Me.txtApresentante)
		Me.GroupBox3.Controls.Add(Me.txtAreaProcessual)
		Me.GroupBox3.Controls.Add(Me.txtUnidadeOrganica)
		Me.GroupBox3.Controls.Add(Me.txtMagistrado)
		Me.GroupBox3.Controls.Add(Me.btnsync)
		Me.GroupBox3.Controls.Add(Me.txtnstrHeaderText)
		Me.GroupBox3.Controls.Add(Me.btnPasteFromClipboard)
		Me.GroupBox3.Controls.Add(Me.Label3)
		Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox3.ForeColor = System.Drawing.Color.Crimson
		Me.GroupBox3.Location = New System.Drawing.Point(364, 188)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(330, 278)
		Me.GroupBox3.TabIndex = 41
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "3-Importar Dados Secção Central"
		'Label26
		Me.Label26.AutoSize = True
		Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.Color.DarkMagenta
		Me.Label26.Location = New System.Drawing.Point(6, 86)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(41, 13)
		Me.Label26.TabIndex = 40
		Me.Label26.Text = "NUIPC"
		'txtResultDetails1
		Me.txtResultDetails1.BackColor = System.Drawing.Color.AliceBlue
		Me.txtResultDetails1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtResultDetails1.Location = New System.Drawing.Point(7, 106)
		Me.txtResultDetails1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtResultDetails1.Name = "txtResultDetails1"
		Me.txtResultDetails1.Size = New System.Drawing.Size(145, 25)
		Me.txtResultDetails1.TabIndex = 39
		'Label25
		Me.Label25.BackColor = System.Drawing.Color.PapayaWhip
		Me.Label25.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.Color.DarkCyan
		Me.Label25.Location = New System.Drawing.Point(14, 254)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(98, 20)
		Me.Label25.TabIndex = 38
		Me.Label25.Text = "Observações"
		'Label24
		Me.Label24.AutoSize = True
		Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.Color.DarkMagenta
		Me.Label24.Location = New System.Drawing.Point(157, 86)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(63, 13)
		Me.Label24.TabIndex = 37
		Me.Label24.Text = "Nº Registo"
		'Label23
		Me.Label23.BackColor = System.Drawing.Color.PapayaWhip
		Me.Label23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.Color.DarkCyan
		Me.Label23.Location = New System.Drawing.Point(14, 225)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(98, 20)
		Me.Label23.TabIndex = 36
		Me.Label23.Text = "Apresentante"
		'Label22
		Me.Label22.BackColor = System.Drawing.Color.PapayaWhip
		Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.Color.DarkCyan
		Me.Label22.Location = New System.Drawing.Point(14, 196)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(98, 20)
		Me.Label22.TabIndex = 35
		Me.Label22.Text = "Area Processual"
		'Label21
		Me.Label21.BackColor = System.Drawing.Color.PapayaWhip
		Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.Color.DarkCyan
		Me.Label21.Location = New System.Drawing.Point(14, 167)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(98, 20)
		Me.Label21.TabIndex = 34
		Me.Label21.Text = "Secção"
		'Label20
		Me.Label20.BackColor = System.Drawing.Color.PapayaWhip
		Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.Color.DarkCyan
		Me.Label20.Location = New System.Drawing.Point(14, 139)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(98, 19)
		Me.Label20.TabIndex = 33
		Me.Label20.Text = "Magistrado"
		'chktxtObservacoes
		Me.chktxtObservacoes.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.chktxtObservacoes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chktxtObservacoes.Location = New System.Drawing.Point(125, 253)
		Me.chktxtObservacoes.Name = "chktxtObservacoes"
		Me.chktxtObservacoes.Size = New System.Drawing.Size(30, 23)
		Me.chktxtObservacoes.TabIndex = 32
		Me.chktxtObservacoes.UseVisualStyleBackColor = True
		'chktxtApresentante
		Me.chktxtApresentante.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.chktxtApresentante.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chktxtApresentante.Location = New System.Drawing.Point(125, 224)
		Me.chktxtApresentante.Name = "chktxtApresentante"
		Me.chktxtApresentante.Size = New System.Drawing.Size(30, 23)
		Me.chktxtApresentante.TabIndex = 31
		Me.chktxtApresentante.UseVisualStyleBackColor = True
		'chktxtAreaProcessual
		Me.chktxtAreaProcessual.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.chktxtAreaProcessual.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chktxtAreaProcessual.Location = New System.Drawing.Point(125, 195)
		Me.chktxtAreaProcessual.Name = "chktxtAreaProcessual"
		Me.chktxtAreaProcessual.Size = New System.Drawing.Size(30, 23)
		Me.chktxtAreaProcessual.TabIndex = 30
		Me.chktxtAreaProcessual.UseVisualStyleBackColor = True
		'chktxtUnidadeOrganica
		Me.chktxtUnidadeOrganica.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.chktxtUnidadeOrganica.Checked = True
		Me.chktxtUnidadeOrganica.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chktxtUnidadeOrganica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chktxtUnidadeOrganica.Location = New System.Drawing.Point(125, 166)
		Me.chktxtUnidadeOrganica.Name = "chktxtUnidadeOrganica"
		Me.chktxtUnidadeOrganica.Size = New System.Drawing.Size(30, 23)
		Me.chktxtUnidadeOrganica.TabIndex = 29
		Me.chktxtUnidadeOrganica.UseVisualStyleBackColor = True
		'chktxtMagistrado
		Me.chktxtMagistrado.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.chktxtMagistrado.Checked = True
		Me.chktxtMagistrado.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chktxtMagistrado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chktxtMagistrado.Location = New System.Drawing.Point(125, 137)
		Me.chktxtMagistrado.Name = "chktxtMagistrado"
		Me.chktxtMagistrado.Size = New System.Drawing.Size(30, 23)
		Me.chktxtMagistrado.TabIndex = 28
		Me.chktxtMagistrado.UseVisualStyleBackColor = True
		'txtObservacoes
		Me.txtObservacoes.BackColor = System.Drawing.Color.AliceBlue
		Me.txtObservacoes.Enabled = False
		Me.txtObservacoes.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtObservacoes.Location = New System.Drawing.Point(160, 251)
		Me.txtObservacoes.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtObservacoes.Name = "txtObservacoes"
		Me.txtObservacoes.ReadOnly = True
		Me.txtObservacoes.Size = New System.Drawing.Size(158, 22)
		Me.txtObservacoes.TabIndex = 27
		Me.txtObservacoes.TabStop = False
		'txtApresentante
		Me.txtApresentante.BackColor = System.Drawing.Color.AliceBlue
		Me.txtApresentante.Enabled = False
		Me.txtApresentante.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtApresentante.Location = New System.Drawing.Point(160, 222)
		Me.txtApresentante.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtApresentante.Name = "txtApresentante"
		Me.txtApresentante.ReadOnly = True
		Me.txtApresentante.Size = New System.Drawing.Size(158, 22)
		Me.txtApresentante.TabIndex = 26
		Me.txtApresentante.TabStop = False
		'txtAreaProcessual
		Me.txtAreaProcessual.BackColor = System.Drawing.Color.AliceBlue
		Me.txtAreaProcessual.Enabled = False
		Me.txtAreaProcessual.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAreaProcessual.Location = New System.Drawing.Point(160, 193)
		Me.txtAreaProcessual.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtAreaProcessual.Name = "txtAreaProcessual"
		Me.txtAreaProcessual.ReadOnly = True
		Me.txtAreaProcessual.Size = New System.Drawing.Size(158, 22)
		Me.txtAreaProcessual.TabIndex = 25
		Me.txtAreaProcessual.TabStop = False
		'txtUnidadeOrganica
		Me.txtUnidadeOrganica.BackColor = System.Drawing.Color.AliceBlue
		Me.txtUnidadeOrganica.Enabled = False
		Me.txtUnidadeOrganica.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtUnidadeOrganica.Location = New System.Drawing.Point(160, 164)
		Me.txtUnidadeOrganica.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtUnidadeOrganica.Name = "txtUnidadeOrganica"
		Me.txtUnidadeOrganica.ReadOnly = True
		Me.txtUnidadeOrganica.Size = New System.Drawing.Size(158, 22)
		Me.txtUnidadeOrganica.TabIndex = 24
		Me.txtUnidadeOrganica.TabStop = False
		'txtMagistrado
		Me.txtMagistrado.BackColor = System.Drawing.Color.AliceBlue
		Me.txtMagistrado.Enabled = False
		Me.txtMagistrado.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMagistrado.Location = New System.Drawing.Point(160, 135)
		Me.txtMagistrado.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtMagistrado.Name = "txtMagistrado"
		Me.txtMagistrado.ReadOnly = True
		Me.txtMagistrado.Size = New System.Drawing.Size(158, 22)
		Me.txtMagistrado.TabIndex = 23
		Me.txtMagistrado.TabStop = False
		'btnsync
		Me.btnsync.BackColor = System.Drawing.Color.Black
		Me.btnsync.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnsync.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.btnsync.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnsync.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnsync.ForeColor = System.Drawing.Color.LightSeaGreen
		Me.btnsync.Location = New System.Drawing.Point(121, 49)
		Me.btnsync.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnsync.Name = "btnsync"
		Me.btnsync.Size = New System.Drawing.Size(194, 29)
		Me.btnsync.TabIndex = 22
		Me.btnsync.Text = "Sincronizar"
		Me.btnsync.UseVisualStyleBackColor = False
		'Label13
		Me.Label13.BackColor = System.Drawing.Color.MidnightBlue
		Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.Color.AliceBlue
		Me.Label13.Location = New System.Drawing.Point(13, 462)
		Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(318, 23)
		Me.Label13.TabIndex = 33
		Me.Label13.Text = "Pasta HabilusMail"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'Label17
		Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(361, 663)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(334, 19)
		Me.Label17.TabIndex = 37
		Me.Label17.Text = "Versão"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'Label15
		Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Top
		Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.Location = New System.Drawing.Point(361, 625)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(334, 39)
		Me.Label15.TabIndex = 36
		Me.Label15.Text = "©AlreVo 2023-2024" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "©Rui Costa - AB12345" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'GroupBox2
		Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.GroupBox2.BackColor = System.Drawing.Color.PapayaWhip
		Me.GroupBox2.Controls.Add(Me.rdoEmail1)
		Me.GroupBox2.Controls.Add(Me.rdoEmail)
		Me.GroupBox2.Controls.Add(Me.rdoDontPrint)
		Me.GroupBox2.Controls.Add(Me.rdoPrint)
		Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.ForeColor = System.Drawing.Color.MediumVioletRed
		Me.GroupBox2.Location = New System.Drawing.Point(364, 9)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(330, 152)
		Me.GroupBox2.TabIndex = 40
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "2-Selecionar o Tipo de Registo"
		'rdoEmail1
		Me.rdoEmail1.BackColor = System.Drawing.Color.Transparent
		Me.rdoEmail1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.rdoEmail1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.rdoEmail1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.rdoEmail1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rdoEmail1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rdoEmail1.ForeColor = System.Drawing.Color.MidnightBlue
		Me.rdoEmail1.Location = New System.Drawing.Point(21, 54)
		Me.rdoEmail1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.rdoEmail1.Name = "rdoEmail1"
		Me.rdoEmail1.Size = New System.Drawing.Size(302, 25)
		Me.rdoEmail1.TabIndex = 38
		Me.rdoEmail1.Text = "Registar / Partilhar"
		Me.rdoEmail1.UseVisualStyleBackColor = False
		'rdoEmail
		Me.rdoEmail.BackColor = System.Drawing.Color.Transparent
		Me.rdoEmail.Cursor = System.Windows.Forms.Cursors.Hand
		Me.rdoEmail.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.rdoEmail.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.rdoEmail.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.rdoEmail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rdoEmail.ForeColor = System.Drawing.Color.MidnightBlue
		Me.rdoEmail.Location = New System.Drawing.Point(21, 114)
		Me.rdoEmail.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.rdoEmail.Name = "rdoEmail"
		Me.rdoEmail.Size = New System.Drawing.Size(302, 25)
		Me.rdoEmail.TabIndex = 33
		Me.rdoEmail.Text = "Registar / Imprimir / Partilhar"
		Me.rdoEmail.UseVisualStyleBackColor = False
		'FolderTreeView
		Me.FolderTreeView.BackColor = System.Drawing.Color.PapayaWhip
		Me.FolderTreeView.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FolderTreeView.Location = New System.Drawing.Point(13, 491)
		Me.FolderTreeView.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.FolderTreeView.Name = "FolderTreeView"
		Me.FolderTreeView.Size = New System.Drawing.Size(318, 154)
		Me.FolderTreeView.TabIndex = 32
		'Button3
		Me.Button3.BackColor = System.Drawing.Color.Black
		Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Button3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button3.ForeColor = System.Drawing.Color.LightSeaGreen
		Me.Button3.Location = New System.Drawing.Point(13, 651)
		Me.Button3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(318, 31)
		Me.Button3.TabIndex = 31
		Me.Button3.Text = "Limpar Pasta HabilusMail"
		Me.Button3.UseVisualStyleBackColor = False
		'GroupBox1
		Me.GroupBox1.AutoSize = True
		Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.GroupBox1.BackColor = System.Drawing.Color.PapayaWhip
		Me.GroupBox1.Controls.Add(Me.btnCopyResultDetailsf4)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.Label16)
		Me.GroupBox1.Controls.Add(Me.btnCopyResultDetails)
		Me.GroupBox1.Controls.Add(Me.Button1)
		Me.GroupBox1.Controls.Add(Me.btnPasteFromClipboard1)
		Me.GroupBox1.Controls.Add(Me.lstResults)
		Me.GroupBox1.Controls.Add(Me.txtResultDetails)
		Me.GroupBox1.Controls.Add(Me.lstResultsRef)
		Me.GroupBox1.Controls.Add(Me.btnCopyResultDetails1)
		Me.GroupBox1.Controls.Add(Me.txtResultDetailsRef)
		Me.GroupBox1.Controls.Add(Me.Button2)
		Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.Color.Indigo
		Me.GroupBox1.Location = New System.Drawing.Point(13, 9)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(318, 450)
		Me.GroupBox1.TabIndex = 34
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "1-Exportar para Secção Central"
		'btnCopyResultDetailsf4
		Me.btnCopyResultDetailsf4.BackColor = System.Drawing.Color.Black
		Me.btnCopyResultDetailsf4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnCopyResultDetailsf4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.btnCopyResultDetailsf4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnCopyResultDetailsf4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCopyResultDetailsf4.ForeColor = System.Drawing.Color.LightSeaGreen
		Me.btnCopyResultDetailsf4.Location = New System.Drawing.Point(116, 95)
		Me.btnCopyResultDetailsf4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnCopyResultDetailsf4.Name = "btnCopyResultDetailsf4"
		Me.btnCopyResultDetailsf4.Size = New System.Drawing.Size(195, 29)
		Me.btnCopyResultDetailsf4.TabIndex = 32
		Me.btnCopyResultDetailsf4.Text = "Sincronizar F4"
		Me.btnCopyResultDetailsf4.UseVisualStyleBackColor = False
		'Label16
		Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.Color.MidnightBlue
		Me.Label16.Location = New System.Drawing.Point(9, 262)
		Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(302, 21)
		Me.Label16.TabIndex = 25
		Me.Label16.Text = "Exportar Referência Saida"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'btnCopyResultDetails
		Me.btnCopyResultDetails.BackColor = System.Drawing.Color.Black
		Me.btnCopyResultDetails.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnCopyResultDetails.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.btnCopyResultDetails.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnCopyResultDetails.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCopyResultDetails.ForeColor = System.Drawing.Color.LightSeaGreen
		Me.btnCopyResultDetails.Location = New System.Drawing.Point(116, 60)
		Me.btnCopyResultDetails.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnCopyResultDetails.Name = "btnCopyResultDetails"
		Me.btnCopyResultDetails.Size = New System.Drawing.Size(195, 29)
		Me.btnCopyResultDetails.TabIndex = 23
		Me.btnCopyResultDetails.Text = "Sincronizar F12"
		Me.btnCopyResultDetails.UseVisualStyleBackColor = False
		'Button1
		Me.Button1.BackColor = System.Drawing.SystemColors.ControlLight
		Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button1.ForeColor = System.Drawing.Color.Indigo
		Me.Button1.Location = New System.Drawing.Point(9, 286)
		Me.Button1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(99, 31)
		Me.Button1.TabIndex = 30
		Me.Button1.Text = "Copiar"
		Me.Button1.UseVisualStyleBackColor = False
		'lstResultsRef
		Me.lstResultsRef.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.lstResultsRef.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstResultsRef.FormattingEnabled = True
		Me.lstResultsRef.ItemHeight = 17
		Me.lstResultsRef.Location = New System.Drawing.Point(9, 354)
		Me.lstResultsRef.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.lstResultsRef.Name = "lstResultsRef"
		Me.lstResultsRef.Size = New System.Drawing.Size(302, 72)
		Me.lstResultsRef.TabIndex = 28
		'btnCopyResultDetails1
		Me.btnCopyResultDetails1.BackColor = System.Drawing.SystemColors.ControlLight
		Me.btnCopyResultDetails1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnCopyResultDetails1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.btnCopyResultDetails1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.btnCopyResultDetails1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCopyResultDetails1.ForeColor = System.Drawing.Color.Indigo
		Me.btnCopyResultDetails1.Location = New System.Drawing.Point(9, 60)
		Me.btnCopyResultDetails1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnCopyResultDetails1.Name = "btnCopyResultDetails1"
		Me.btnCopyResultDetails1.Size = New System.Drawing.Size(98, 29)
		Me.btnCopyResultDetails1.TabIndex = 24
		Me.btnCopyResultDetails1.Text = "Copiar"
		Me.btnCopyResultDetails1.UseVisualStyleBackColor = False
		'txtResultDetailsRef
		Me.txtResultDetailsRef.BackColor = System.Drawing.Color.AliceBlue
		Me.txtResultDetailsRef.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtResultDetailsRef.Location = New System.Drawing.Point(9, 323)
		Me.txtResultDetailsRef.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtResultDetailsRef.Name = "txtResultDetailsRef"
		Me.txtResultDetailsRef.Size = New System.Drawing.Size(302, 25)
		Me.txtResultDetailsRef.TabIndex = 26
		'Button2
		Me.Button2.BackColor = System.Drawing.Color.Black
		Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
		Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button2.ForeColor = System.Drawing.Color.LightSeaGreen
		Me.Button2.Location = New System.Drawing.Point(117, 286)
		Me.Button2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(194, 31)
		Me.Button2.TabIndex = 29
		Me.Button2.Text = "Sincronizar"
		Me.Button2.UseVisualStyleBackColor = False
		'TabPage2
		Me.TabPage2.Controls.Add(Me.Tab2)
		Me.TabPage2.Controls.Add(Me.LinkLabel1)
		Me.TabPage2.Controls.Add(Me.Label6)
		Me.TabPage2.Controls.Add(Me.creditos)
		Me.TabPage2.Controls.Add(Me.btnSave)
		Me.TabPage2.Controls.Add(Me.Label4)
		Me.TabPage2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage2.Location = New System.Drawing.Point(4, 26)
		Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage2.Size = New System.Drawing.Size(711, 698)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Configuração"
		Me.TabPage2.UseVisualStyleBackColor = True
		'Tab2
		Me.Tab2.Controls.Add(Me.TabPage3)
		Me.Tab2.Controls.Add(Me.TabPage4)
		Me.Tab2.Controls.Add(Me.TabPage8)
		Me.Tab2.Controls.Add(Me.TabPage5)
		Me.Tab2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Tab2.Location = New System.Drawing.Point(14, 31)
		Me.Tab2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Tab2.Name = "Tab2"
		Me.Tab2.SelectedIndex = 0
		Me.Tab2.Size = New System.Drawing.Size(666, 482)
		Me.Tab2.TabIndex = 28
		'TabPage3
		Me.TabPage3.Controls.Add(Me.Label19)
		Me.TabPage3.Controls.Add(Me.txtstrGroupEmail)
		Me.TabPage3.Controls.Add(Me.chkDisplayReferencia)
		Me.TabPage3.Controls.Add(Me.chkDisplayNuipcText)
		Me.TabPage3.Controls.Add(Me.chkDisplayDataRegisto)
		Me.TabPage3.Controls.Add(Me.chkDisplayUserName)
		Me.TabPage3.Controls.Add(Me.chkDisplayUnidadeseccao)
		Me.TabPage3.Controls.Add(Me.chkDisplayUnidadeNucleo)
		Me.TabPage3.Controls.Add(Me.chkDisplayUnidadeComarca)
		Me.TabPage3.Controls.Add(Me.chkSkipMergePDF)
		Me.TabPage3.Controls.Add(Me.chkEnableHeader)
		Me.TabPage3.Controls.Add(Me.txtStrHeaderUnidadeComarca)
		Me.TabPage3.Controls.Add(Me.lblStrHeaderUnidadeComarca)
		Me.TabPage3.Controls.Add(Me.lblStrHeaderUnidadeNucleo)
		Me.TabPage3.Controls.Add(Me.lblStrHeaderUnidadeseccao)
		Me.TabPage3.Controls.Add(Me.txtStrHeaderUnidadeseccao)
		Me.TabPage3.Controls.Add(Me.txtStrHeaderUnidadeNucleo)
		Me.TabPage3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage3.Location = New System.Drawing.Point(4, 26)
		Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage3.Size = New System.Drawing.Size(658, 452)
		Me.TabPage3.TabIndex = 0
		Me.TabPage3.Text = "Comarca"
		Me.TabPage3.UseVisualStyleBackColor = True
		'Label19
		Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.Location = New System.Drawing.Point(33, 387)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(112, 26)
		Me.Label19.TabIndex = 42
		Me.Label19.Text = "Email Grupo"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'txtstrGroupEmail
		Me.txtstrGroupEmail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtstrGroupEmail.Location = New System.Drawing.Point(155, 384)
		Me.txtstrGroupEmail.Name = "txtstrGroupEmail"
		Me.txtstrGroupEmail.Size = New System.Drawing.Size(465, 25)
		Me.txtstrGroupEmail.TabIndex = 41
		'chkDisplayReferencia
		Me.chkDisplayReferencia.Checked = True
		Me.chkDisplayReferencia.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDisplayReferencia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDisplayReferencia.Location = New System.Drawing.Point(176, 333)
		Me.chkDisplayReferencia.Name = "chkDisplayReferencia"
		Me.chkDisplayReferencia.Size = New System.Drawing.Size(302, 23)
		Me.chkDisplayReferencia.TabIndex = 40
		Me.chkDisplayReferencia.Text = "Inserir Numero de Registo"
		Me.chkDisplayReferencia.UseVisualStyleBackColor = True
		'chkDisplayNuipcText
		Me.chkDisplayNuipcText.Checked = True
		Me.chkDisplayNuipcText.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDisplayNuipcText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDisplayNuipcText.Location = New System.Drawing.Point(176, 310)
		Me.chkDisplayNuipcText.Name = "chkDisplayNuipcText"
		Me.chkDisplayNuipcText.Size = New System.Drawing.Size(302, 23)
		Me.chkDisplayNuipcText.TabIndex = 39
		Me.chkDisplayNuipcText.Text = "Inserir NUIPC"
		Me.chkDisplayNuipcText.UseVisualStyleBackColor = True
		'chkDisplayDataRegisto
		Me.chkDisplayDataRegisto.Checked = True
		Me.chkDisplayDataRegisto.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDisplayDataRegisto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDisplayDataRegisto.Location = New System.Drawing.Point(176, 287)
		Me.chkDisplayDataRegisto.Name = "chkDisplayDataRegisto"
		Me.chkDisplayDataRegisto.Size = New System.Drawing.Size(302, 23)
		Me.chkDisplayDataRegisto.TabIndex = 38
		Me.chkDisplayDataRegisto.Text = "Inserir Data de Registo"
		Me.chkDisplayDataRegisto.UseVisualStyleBackColor = True
		'chkDisplayUserName
		Me.chkDisplayUserName.Checked = True
		Me.chkDisplayUserName.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDisplayUserName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDisplayUserName.Location = New System.Drawing.Point(176, 264)
		Me.chkDisplayUserName.Name = "chkDisplayUserName"
		Me.chkDisplayUserName.Size = New System.Drawing.Size(302, 23)
		Me.chkDisplayUserName.TabIndex = 37
		Me.chkDisplayUserName.Text = "Inserir Utilizador"
		Me.chkDisplayUserName.UseVisualStyleBackColor = True
		'chkDisplayUnidadeseccao
		Me.chkDisplayUnidadeseccao.Checked = True
		Me.chkDisplayUnidadeseccao.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDisplayUnidadeseccao.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDisplayUnidadeseccao.Location = New System.Drawing.Point(176, 241)
		Me.chkDisplayUnidadeseccao.Name = "chkDisplayUnidadeseccao"
		Me.chkDisplayUnidadeseccao.Size = New System.Drawing.Size(302, 23)
		Me.chkDisplayUnidadeseccao.TabIndex = 36
		Me.chkDisplayUnidadeseccao.Text = "Inserir Unidade"
		Me.chkDisplayUnidadeseccao.UseVisualStyleBackColor = True
		'chkDisplayUnidadeNucleo
		Me.chkDisplayUnidadeNucleo.Checked = True
		Me.chkDisplayUnidadeNucleo.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDisplayUnidadeNucleo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDisplayUnidadeNucleo.Location = New System.Drawing.Point(176, 218)
		Me.chkDisplayUnidadeNucleo.Name = "chkDisplayUnidadeNucleo"
		Me.chkDisplayUnidadeNucleo.Size = New System.Drawing.Size(302, 23)
		Me.chkDisplayUnidadeNucleo.TabIndex = 35
		Me.chkDisplayUnidadeNucleo.Text = "Inserir Nucleo"
		Me.chkDisplayUnidadeNucleo.UseVisualStyleBackColor = True
		'chkDisplayUnidadeComarca
		Me.chkDisplayUnidadeComarca.Checked = True
		Me.chkDisplayUnidadeComarca.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDisplayUnidadeComarca.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDisplayUnidadeComarca.Location = New System.Drawing.Point(176, 195)
		Me.chkDisplayUnidadeComarca.Name = "chkDisplayUnidadeComarca"
		Me.chkDisplayUnidadeComarca.Size = New System.Drawing.Size(302, 23)
		Me.chkDisplayUnidadeComarca.TabIndex = 34
		Me.chkDisplayUnidadeComarca.Text = "Inserir Comarca"
		Me.chkDisplayUnidadeComarca.UseVisualStyleBackColor = True
		'chkSkipMergePDF
		Me.chkSkipMergePDF.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSkipMergePDF.Location = New System.Drawing.Point(155, 151)
		Me.chkSkipMergePDF.Name = "chkSkipMergePDF"
		Me.chkSkipMergePDF.Size = New System.Drawing.Size(302, 18)
		Me.chkSkipMergePDF.TabIndex = 33
		Me.chkSkipMergePDF.Text = "Não unir os ficheiros PDF num unico PDF"
		Me.chkSkipMergePDF.UseVisualStyleBackColor = True
		'chkEnableHeader
		Me.chkEnableHeader.Checked = True
		Me.chkEnableHeader.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkEnableHeader.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEnableHeader.Location = New System.Drawing.Point(155, 173)
		Me.chkEnableHeader.Name = "chkEnableHeader"
		Me.chkEnableHeader.Size = New System.Drawing.Size(302, 18)
		Me.chkEnableHeader.TabIndex = 32
		Me.chkEnableHeader.Text = "Activar inserção de cabeçalho"
		Me.chkEnableHeader.UseVisualStyleBackColor = True
		'txtStrHeaderUnidadeComarca
		Me.txtStrHeaderUnidadeComarca.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderUnidadeComarca.Location = New System.Drawing.Point(155, 37)
		Me.txtStrHeaderUnidadeComarca.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderUnidadeComarca.Name = "txtStrHeaderUnidadeComarca"
		Me.txtStrHeaderUnidadeComarca.Size = New System.Drawing.Size(466, 25)
		Me.txtStrHeaderUnidadeComarca.TabIndex = 15
		'lblStrHeaderUnidadeComarca
		Me.lblStrHeaderUnidadeComarca.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStrHeaderUnidadeComarca.Location = New System.Drawing.Point(33, 38)
		Me.lblStrHeaderUnidadeComarca.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblStrHeaderUnidadeComarca.Name = "lblStrHeaderUnidadeComarca"
		Me.lblStrHeaderUnidadeComarca.Size = New System.Drawing.Size(112, 19)
		Me.lblStrHeaderUnidadeComarca.TabIndex = 12
		Me.lblStrHeaderUnidadeComarca.Text = "Comarca"
		Me.lblStrHeaderUnidadeComarca.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'lblStrHeaderUnidadeNucleo
		Me.lblStrHeaderUnidadeNucleo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStrHeaderUnidadeNucleo.Location = New System.Drawing.Point(33, 75)
		Me.lblStrHeaderUnidadeNucleo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblStrHeaderUnidadeNucleo.Name = "lblStrHeaderUnidadeNucleo"
		Me.lblStrHeaderUnidadeNucleo.Size = New System.Drawing.Size(112, 19)
		Me.lblStrHeaderUnidadeNucleo.TabIndex = 13
		Me.lblStrHeaderUnidadeNucleo.Text = "Nucleo"
		Me.lblStrHeaderUnidadeNucleo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'lblStrHeaderUnidadeseccao
		Me.lblStrHeaderUnidadeseccao.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStrHeaderUnidadeseccao.Location = New System.Drawing.Point(33, 115)
		Me.lblStrHeaderUnidadeseccao.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblStrHeaderUnidadeseccao.Name = "lblStrHeaderUnidadeseccao"
		Me.lblStrHeaderUnidadeseccao.Size = New System.Drawing.Size(112, 19)
		Me.lblStrHeaderUnidadeseccao.TabIndex = 14
		Me.lblStrHeaderUnidadeseccao.Text = "Unidade"
		Me.lblStrHeaderUnidadeseccao.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'txtStrHeaderUnidadeseccao
		Me.txtStrHeaderUnidadeseccao.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderUnidadeseccao.Location = New System.Drawing.Point(155, 113)
		Me.txtStrHeaderUnidadeseccao.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderUnidadeseccao.Name = "txtStrHeaderUnidadeseccao"
		Me.txtStrHeaderUnidadeseccao.Size = New System.Drawing.Size(466, 25)
		Me.txtStrHeaderUnidadeseccao.TabIndex = 16
		'txtStrHeaderUnidadeNucleo
		Me.txtStrHeaderUnidadeNucleo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderUnidadeNucleo.Location = New System.Drawing.Point(155, 74)
		Me.txtStrHeaderUnidadeNucleo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderUnidadeNucleo.Name = "txtStrHeaderUnidadeNucleo"
		Me.txtStrHeaderUnidadeNucleo.Size = New System.Drawing.Size(466, 25)
		Me.txtStrHeaderUnidadeNucleo.TabIndex = 17
		'TabPage4
		Me.TabPage4.Controls.Add(Me.txtStrHeaderOutput)
		Me.TabPage4.Controls.Add(Me.Label10)
		Me.TabPage4.Controls.Add(Me.txtStrHeaderExport)
		Me.TabPage4.Controls.Add(Me.txtStrHeaderQpdf)
		Me.TabPage4.Controls.Add(Me.Label5)
		Me.TabPage4.Controls.Add(Me.Label8)
		Me.TabPage4.Controls.Add(Me.Label7)
		Me.TabPage4.Controls.Add(Me.txtStrHeaderLog)
		Me.TabPage4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage4.Location = New System.Drawing.Point(4, 26)
		Me.TabPage4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage4.Size = New System.Drawing.Size(658, 452)
		Me.TabPage4.TabIndex = 1
		Me.TabPage4.Text = "Pastas"
		Me.TabPage4.UseVisualStyleBackColor = True
		'txtStrHeaderOutput
		Me.txtStrHeaderOutput.Enabled = False
		Me.txtStrHeaderOutput.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderOutput.Location = New System.Drawing.Point(218, 63)
		Me.txtStrHeaderOutput.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderOutput.Name = "txtStrHeaderOutput"
		Me.txtStrHeaderOutput.Size = New System.Drawing.Size(409, 25)
		Me.txtStrHeaderOutput.TabIndex = 29
		'Label10
		Me.Label10.AutoSize = True
		Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(30, 64)
		Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(119, 17)
		Me.Label10.TabIndex = 28
		Me.Label10.Text = "Pasta HabilusMail"
		'txtStrHeaderExport
		Me.txtStrHeaderExport.Enabled = False
		Me.txtStrHeaderExport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderExport.Location = New System.Drawing.Point(218, 29)
		Me.txtStrHeaderExport.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderExport.Name = "txtStrHeaderExport"
		Me.txtStrHeaderExport.Size = New System.Drawing.Size(409, 25)
		Me.txtStrHeaderExport.TabIndex = 23
		'txtStrHeaderQpdf
		Me.txtStrHeaderQpdf.Enabled = False
		Me.txtStrHeaderQpdf.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderQpdf.Location = New System.Drawing.Point(218, 134)
		Me.txtStrHeaderQpdf.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderQpdf.Name = "txtStrHeaderQpdf"
		Me.txtStrHeaderQpdf.Size = New System.Drawing.Size(409, 25)
		Me.txtStrHeaderQpdf.TabIndex = 27
		'Label5
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(30, 30)
		Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(115, 17)
		Me.Label5.TabIndex = 22
		Me.Label5.Text = "Pasta Temporaria"
		'Label8
		Me.Label8.AutoSize = True
		Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(30, 135)
		Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(80, 17)
		Me.Label8.TabIndex = 26
		Me.Label8.Text = "Pasta QPDF"
		'Label7
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(30, 100)
		Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(86, 17)
		Me.Label7.TabIndex = 24
		Me.Label7.Text = "Pasta Config"
		'txtStrHeaderLog
		Me.txtStrHeaderLog.Enabled = False
		Me.txtStrHeaderLog.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderLog.Location = New System.Drawing.Point(218, 99)
		Me.txtStrHeaderLog.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderLog.Name = "txtStrHeaderLog"
		Me.txtStrHeaderLog.Size = New System.Drawing.Size(409, 25)
		Me.txtStrHeaderLog.TabIndex = 25
		'TabPage8
		Me.TabPage8.Controls.Add(Me.Label18)
		Me.TabPage8.Controls.Add(Me.btnSaveRef)
		Me.TabPage8.Controls.Add(Me.rtbRef)
		Me.TabPage8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage8.Location = New System.Drawing.Point(4, 26)
		Me.TabPage8.Name = "TabPage8"
		Me.TabPage8.Size = New System.Drawing.Size(658, 452)
		Me.TabPage8.TabIndex = 3
		Me.TabPage8.Text = "Detecção Referência Saida"
		Me.TabPage8.UseVisualStyleBackColor = True
		'Label18
		Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.Location = New System.Drawing.Point(15, 182)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(638, 188)
		Me.Label18.TabIndex = 4
		Me.Label18.Text = resources.GetString("Label18.Text")
		'btnSaveRef
		Me.btnSaveRef.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSaveRef.Location = New System.Drawing.Point(177, 131)
		Me.btnSaveRef.Name = "btnSaveRef"
		Me.btnSaveRef.Size = New System.Drawing.Size(306, 30)
		Me.btnSaveRef.TabIndex = 3
		Me.btnSaveRef.Text = "Gravar Parametros de Detecção"
		Me.btnSaveRef.UseVisualStyleBackColor = True
		'rtbRef
		Me.rtbRef.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rtbRef.Location = New System.Drawing.Point(4, 34)
		Me.rtbRef.Name = "rtbRef"
		Me.rtbRef.Size = New System.Drawing.Size(649, 91)
		Me.rtbRef.TabIndex = 1
		Me.rtbRef.Text = ""
		'TabPage5
		Me.TabPage5.Controls.Add(Me.txtStrHeaderAdmin)
		Me.TabPage5.Controls.Add(Me.Label9)
		Me.TabPage5.Controls.Add(Me.Label11)
		Me.TabPage5.Controls.Add(Me.txtStrHeaderErrorReport)
		Me.TabPage5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage5.Location = New System.Drawing.Point(4, 26)
		Me.TabPage5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage5.Name = "TabPage5"
		Me.TabPage5.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage5.Size = New System.Drawing.Size(658, 452)
		Me.TabPage5.TabIndex = 2
		Me.TabPage5.Text = "Suporte"
		Me.TabPage5.UseVisualStyleBackColor = True
		'txtStrHeaderAdmin
		Me.txtStrHeaderAdmin.Enabled = False
		Me.txtStrHeaderAdmin.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderAdmin.Location = New System.Drawing.Point(162, 48)
		Me.txtStrHeaderAdmin.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderAdmin.Name = "txtStrHeaderAdmin"
		Me.txtStrHeaderAdmin.Size = New System.Drawing.Size(466, 25)
		Me.txtStrHeaderAdmin.TabIndex = 29
		'Label9
		Me.Label9.AutoSize = True
		Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(33, 49)
		Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(56, 17)
		Me.Label9.TabIndex = 28
		Me.Label9.Text = "Suporte"
		'Label11
		Me.Label11.AutoSize = True
		Me.Label11.Enabled = False
		Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(33, 88)
		Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(80, 17)
		Me.Label11.TabIndex = 30
		Me.Label11.Text = "Error report"
		Me.Label11.Visible = False
		'txtStrHeaderErrorReport
		Me.txtStrHeaderErrorReport.Enabled = False
		Me.txtStrHeaderErrorReport.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStrHeaderErrorReport.Location = New System.Drawing.Point(162, 88)
		Me.txtStrHeaderErrorReport.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtStrHeaderErrorReport.Name = "txtStrHeaderErrorReport"
		Me.txtStrHeaderErrorReport.Size = New System.Drawing.Size(466, 25)
		Me.txtStrHeaderErrorReport.TabIndex = 31
		Me.txtStrHeaderErrorReport.Visible = False
		'LinkLabel1
		Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel1.LinkVisited = True
		Me.LinkLabel1.Location = New System.Drawing.Point(18, 655)
		Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.LinkLabel1.Name = "LinkLabel1"
		Me.LinkLabel1.Size = New System.Drawing.Size(658, 32)
		Me.LinkLabel1.TabIndex = 21
		Me.LinkLabel1.TabStop = True
		Me.LinkLabel1.Text = "https://qpdf.readthedocs.io/en/stable/license.html"
		Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'Label6
		Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(18, 622)
		Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(658, 25)
		Me.Label6.TabIndex = 20
		Me.Label6.Text = "Esta Aplicação utiliza o programa QPDF para edição de PDF  "
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'creditos
		Me.creditos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.creditos.Location = New System.Drawing.Point(18, 571)
		Me.creditos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.creditos.Name = "creditos"
		Me.creditos.Size = New System.Drawing.Size(658, 51)
		Me.creditos.TabIndex = 19
		Me.creditos.Text = "© AlreVo 2023-2024" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "https://tools.example"
		Me.creditos.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'btnSave
		Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnSave.Location = New System.Drawing.Point(513, 519)
		Me.btnSave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(163, 42)
		Me.btnSave.TabIndex = 18
		Me.btnSave.Text = "Gravar"
		Me.btnSave.UseVisualStyleBackColor = True
		'Label4
		Me.Label4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.Label4.Location = New System.Drawing.Point(14, 0)
		Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(674, 0)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "Configurar Comarca"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'TabPage6
		Me.TabPage6.Controls.Add(Me.Label12)
		Me.TabPage6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage6.Location = New System.Drawing.Point(4, 26)
		Me.TabPage6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage6.Name = "TabPage6"
		Me.TabPage6.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage6.Size = New System.Drawing.Size(711, 698)
		Me.TabPage6.TabIndex = 2
		Me.TabPage6.Text = "Estatistica"
		Me.TabPage6.UseVisualStyleBackColor = True
		'Label12
		Me.Label12.AutoSize = True
		Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.Location = New System.Drawing.Point(18, 17)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(70, 17)
		Me.Label12.TabIndex = 0
		Me.Label12.Text = "Estatistica"
		'TabPage7
		Me.TabPage7.Controls.Add(Me.Label14)
		Me.TabPage7.Controls.Add(Me.cmdCopyNstrHeader)
		Me.TabPage7.Controls.Add(Me.cmdCopyNuipc)
		Me.TabPage7.Controls.Add(Me.cmdCopyassunto)
		Me.TabPage7.Controls.Add(Me.lstLogData)
		Me.TabPage7.Controls.Add(Me.lblDate)
		Me.TabPage7.Controls.Add(Me.lblTime)
		Me.TabPage7.Controls.Add(Me.txtNstrHeader)
		Me.TabPage7.Controls.Add(Me.txtNuipc)
		Me.TabPage7.Controls.Add(Me.lblSubject)
		Me.TabPage7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage7.Location = New System.Drawing.Point(4, 26)
		Me.TabPage7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.TabPage7.Name = "TabPage7"
		Me.TabPage7.Size = New System.Drawing.Size(711, 698)
		Me.TabPage7.TabIndex = 3
		Me.TabPage7.Text = "Historico"
		Me.TabPage7.UseVisualStyleBackColor = True
		'Label14
		Me.Label14.BackColor = System.Drawing.Color.Black
		Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.LightGoldenrodYellow
		Me.Label14.Location = New System.Drawing.Point(41, 18)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(620, 27)
		Me.Label14.TabIndex = 10
		Me.Label14.Text = "Registo dos Ultimos 100 Emails Tratados"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'cmdCopyNstrHeader
		Me.cmdCopyNstrHeader.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCopyNstrHeader.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.cmdCopyNstrHeader.Location = New System.Drawing.Point(549, 300)
		Me.cmdCopyNstrHeader.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.cmdCopyNstrHeader.Name = "cmdCopyNstrHeader"
		Me.cmdCopyNstrHeader.Size = New System.Drawing.Size(112, 53)
		Me.cmdCopyNstrHeader.TabIndex = 9
		Me.cmdCopyNstrHeader.Text = "Copiar Referencia"
		Me.cmdCopyNstrHeader.UseVisualStyleBackColor = True
		'cmdCopyNuipc
		Me.cmdCopyNuipc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCopyNuipc.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.cmdCopyNuipc.Location = New System.Drawing.Point(549, 230)
		Me.cmdCopyNuipc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.cmdCopyNuipc.Name = "cmdCopyNuipc"
		Me.cmdCopyNuipc.Size = New System.Drawing.Size(112, 53)
		Me.cmdCopyNuipc.TabIndex = 8
		Me.cmdCopyNuipc.Text = "Copiar NUIPC"
		Me.cmdCopyNuipc.UseVisualStyleBackColor = True
		'cmdCopyassunto
		Me.cmdCopyassunto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCopyassunto.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.cmdCopyassunto.Location = New System.Drawing.Point(549, 103)
		Me.cmdCopyassunto.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.cmdCopyassunto.Name = "cmdCopyassunto"
		Me.cmdCopyassunto.Size = New System.Drawing.Size(112, 108)
		Me.cmdCopyassunto.TabIndex = 7
		Me.cmdCopyassunto.Text = "Copiar Assunto"
		Me.cmdCopyassunto.UseVisualStyleBackColor = True
		'lstLogData
		Me.lstLogData.BackColor = System.Drawing.Color.Bisque
		Me.lstLogData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstLogData.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstLogData.ForeColor = System.Drawing.Color.MidnightBlue
		Me.lstLogData.FormattingEnabled = True
		Me.lstLogData.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lstLogData.ItemHeight = 17
		Me.lstLogData.Location = New System.Drawing.Point(45, 371)
		Me.lstLogData.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.lstLogData.Name = "lstLogData"
		Me.lstLogData.Size = New System.Drawing.Size(616, 308)
		Me.lstLogData.TabIndex = 6
		'lblDate
		Me.lblDate.BackColor = System.Drawing.Color.PowderBlue
		Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDate.ForeColor = System.Drawing.Color.DarkBlue
		Me.lblDate.Location = New System.Drawing.Point(180, 56)
		Me.lblDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.Size = New System.Drawing.Size(128, 37)
		Me.lblDate.TabIndex = 5
		Me.lblDate.Text = "Hora"
		'lblTime
		Me.lblTime.BackColor = System.Drawing.Color.PowderBlue
		Me.lblTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTime.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTime.ForeColor = System.Drawing.Color.DarkBlue
		Me.lblTime.Location = New System.Drawing.Point(44, 56)
		Me.lblTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblTime.Name = "lblTime"
		Me.lblTime.Size = New System.Drawing.Size(128, 37)
		Me.lblTime.TabIndex = 4
		Me.lblTime.Text = "Data"
		'txtNstrHeader
		Me.txtNstrHeader.BackColor = System.Drawing.Color.PowderBlue
		Me.txtNstrHeader.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNstrHeader.ForeColor = System.Drawing.Color.DarkBlue
		Me.txtNstrHeader.Location = New System.Drawing.Point(45, 300)
		Me.txtNstrHeader.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtNstrHeader.Multiline = True
		Me.txtNstrHeader.Name = "txtNstrHeader"
		Me.txtNstrHeader.Size = New System.Drawing.Size(496, 53)
		Me.txtNstrHeader.TabIndex = 3
		'txtNuipc
		Me.txtNuipc.BackColor = System.Drawing.Color.PowderBlue
		Me.txtNuipc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNuipc.ForeColor = System.Drawing.Color.DarkBlue
		Me.txtNuipc.Location = New System.Drawing.Point(45, 230)
		Me.txtNuipc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.txtNuipc.Multiline = True
		Me.txtNuipc.Name = "txtNuipc"
		Me.txtNuipc.Size = New System.Drawing.Size(496, 53)
		Me.txtNuipc.TabIndex = 2
		'lblSubject
		Me.lblSubject.BackColor = System.Drawing.Color.PowderBlue
		Me.lblSubject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSubject.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSubject.ForeColor = System.Drawing.Color.DarkBlue
		Me.lblSubject.Location = New System.Drawing.Point(45, 103)
		Me.lblSubject.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblSubject.Name = "lblSubject"
		Me.lblSubject.Size = New System.Drawing.Size(497, 108)
		Me.lblSubject.TabIndex = 1
		Me.lblSubject.Text = "Assunto"
		'frmPesquisaN
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoScroll = True
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.Color.SeaShell
		Me.ClientSize = New System.Drawing.Size(729, 743)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		Me.Name = "frmPesquisaN"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Exportar Email para PDF"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.Tab2.ResumeLayout(False)
		Me.TabPage3.ResumeLayout(False)
		Me.TabPage3.PerformLayout()
		Me.TabPage4.ResumeLayout(False)
		Me.TabPage4.PerformLayout()
		Me.TabPage8.ResumeLayout(False)
		Me.TabPage5.ResumeLayout(False)
		Me.TabPage5.PerformLayout()
		Me.TabPage6.ResumeLayout(False)
		Me.TabPage6.PerformLayout()
		Me.TabPage7.ResumeLayout(False)
		Me.TabPage7.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
