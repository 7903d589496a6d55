<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGatilhosTestes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGatilhosTestes))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gpbTimer = New System.Windows.Forms.GroupBox()
        Me.cmdIniciaTimer = New System.Windows.Forms.Button()
        Me.txtTimerQtde = New RePro.MivirexTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtWSTimeOut = New RePro.MivirexTextBox()
        Me.cmdConsultarStatusSefaz = New System.Windows.Forms.Button()
        Me.cmdIniciaProcesso = New System.Windows.Forms.Button()
        Me.cmdCarregaConfigs = New System.Windows.Forms.Button()
        Me.chkExecutaAtualizacoes = New System.Windows.Forms.CheckBox()
        Me.chkGravaDebugXML = New System.Windows.Forms.CheckBox()
        Me.chkEnviarSEFAZ = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNFeUFOrigem = New RePro.MivirexComboBox()
        Me.cmbNFeWebServices = New RePro.MivirexComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbAmbiente = New RePro.MivirexComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrGatilhos = New System.Windows.Forms.Timer(Me.components)
        Me.tabTestes = New RePro.MivirexTabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtXMLInput = New ScintillaNet.Scintilla()
        Me.tbXML = New RePro.MivirexToolStrip()
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.btGravar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btIdentar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtXMLOut = New ScintillaNet.Scintilla()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tabResults = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtDebugSqlPosGatilho = New ScintillaNet.Scintilla()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.txtDebugXMLAtual = New ScintillaNet.Scintilla()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDebugExMensagem = New RePro.MivirexTextBox()
        Me.txtDebugMensagem = New RePro.MivirexTextBox()
        Me.txtDebugCodErro = New RePro.MivirexTextBox()
        Me.txtDebugTrigger = New RePro.MivirexTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.gpbTimer.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tabTestes.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.txtXMLInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbXML.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.txtXMLOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.tabResults.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.txtDebugSqlPosGatilho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.txtDebugXMLAtual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gpbTimer)
        Me.Panel1.Controls.Add(Me.txtWSTimeOut)
        Me.Panel1.Controls.Add(Me.cmdConsultarStatusSefaz)
        Me.Panel1.Controls.Add(Me.cmdIniciaProcesso)
        Me.Panel1.Controls.Add(Me.cmdCarregaConfigs)
        Me.Panel1.Controls.Add(Me.chkExecutaAtualizacoes)
        Me.Panel1.Controls.Add(Me.chkGravaDebugXML)
        Me.Panel1.Controls.Add(Me.chkEnviarSEFAZ)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmbNFeUFOrigem)
        Me.Panel1.Controls.Add(Me.cmbNFeWebServices)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbAmbiente)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(785, 130)
        Me.Panel1.TabIndex = 16
        '
        'gpbTimer
        '
        Me.gpbTimer.Controls.Add(Me.cmdIniciaTimer)
        Me.gpbTimer.Controls.Add(Me.txtTimerQtde)
        Me.gpbTimer.Controls.Add(Me.Label11)
        Me.gpbTimer.Location = New System.Drawing.Point(293, 72)
        Me.gpbTimer.Name = "gpbTimer"
        Me.gpbTimer.Size = New System.Drawing.Size(200, 43)
        Me.gpbTimer.TabIndex = 29
        Me.gpbTimer.TabStop = False
        Me.gpbTimer.Text = "Timer"
        '
        'cmdIniciaTimer
        '
        Me.cmdIniciaTimer.Location = New System.Drawing.Point(92, 16)
        Me.cmdIniciaTimer.Name = "cmdIniciaTimer"
        Me.cmdIniciaTimer.Size = New System.Drawing.Size(102, 23)
        Me.cmdIniciaTimer.TabIndex = 27
        Me.cmdIniciaTimer.Text = "Iniciar Loopings"
        Me.cmdIniciaTimer.UseVisualStyleBackColor = True
        '
        'txtTimerQtde
        '
        Me.txtTimerQtde.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimerQtde.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtTimerQtde.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtTimerQtde.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtTimerQtde.EnterToTab = True
        Me.txtTimerQtde.Location = New System.Drawing.Point(45, 18)
        Me.txtTimerQtde.Mascara = Nothing
        Me.txtTimerQtde.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtTimerQtde.Name = "txtTimerQtde"
        Me.txtTimerQtde.Size = New System.Drawing.Size(41, 20)
        Me.txtTimerQtde.TabIndex = 28
        Me.txtTimerQtde.Text = "3"
        Me.txtTimerQtde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTimerQtde.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Qtde:"
        '
        'txtWSTimeOut
        '
        Me.txtWSTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtWSTimeOut.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtWSTimeOut.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtWSTimeOut.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtWSTimeOut.EnterToTab = True
        Me.txtWSTimeOut.Location = New System.Drawing.Point(284, 33)
        Me.txtWSTimeOut.Mascara = "###,##0"
        Me.txtWSTimeOut.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtWSTimeOut.MaxLength = 7
        Me.txtWSTimeOut.Name = "txtWSTimeOut"
        Me.txtWSTimeOut.Size = New System.Drawing.Size(75, 20)
        Me.txtWSTimeOut.TabIndex = 26
        Me.txtWSTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtWSTimeOut.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'cmdConsultarStatusSefaz
        '
        Me.cmdConsultarStatusSefaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConsultarStatusSefaz.Location = New System.Drawing.Point(553, 87)
        Me.cmdConsultarStatusSefaz.Name = "cmdConsultarStatusSefaz"
        Me.cmdConsultarStatusSefaz.Size = New System.Drawing.Size(112, 24)
        Me.cmdConsultarStatusSefaz.TabIndex = 24
        Me.cmdConsultarStatusSefaz.Text = "Status SEFAZ"
        Me.cmdConsultarStatusSefaz.UseVisualStyleBackColor = True
        '
        'cmdIniciaProcesso
        '
        Me.cmdIniciaProcesso.Location = New System.Drawing.Point(166, 87)
        Me.cmdIniciaProcesso.Name = "cmdIniciaProcesso"
        Me.cmdIniciaProcesso.Size = New System.Drawing.Size(121, 24)
        Me.cmdIniciaProcesso.TabIndex = 23
        Me.cmdIniciaProcesso.Text = "Inicia Processo"
        Me.cmdIniciaProcesso.UseVisualStyleBackColor = True
        '
        'cmdCarregaConfigs
        '
        Me.cmdCarregaConfigs.Location = New System.Drawing.Point(7, 87)
        Me.cmdCarregaConfigs.Name = "cmdCarregaConfigs"
        Me.cmdCarregaConfigs.Size = New System.Drawing.Size(153, 24)
        Me.cmdCarregaConfigs.TabIndex = 22
        Me.cmdCarregaConfigs.Text = "Inicia Configs."
        Me.cmdCarregaConfigs.UseVisualStyleBackColor = True
        '
        'chkExecutaAtualizacoes
        '
        Me.chkExecutaAtualizacoes.AutoSize = True
        Me.chkExecutaAtualizacoes.Location = New System.Drawing.Point(553, 59)
        Me.chkExecutaAtualizacoes.Name = "chkExecutaAtualizacoes"
        Me.chkExecutaAtualizacoes.Size = New System.Drawing.Size(161, 17)
        Me.chkExecutaAtualizacoes.TabIndex = 21
        Me.chkExecutaAtualizacoes.Text = "Executa Atualizações na BD"
        Me.chkExecutaAtualizacoes.UseVisualStyleBackColor = True
        '
        'chkGravaDebugXML
        '
        Me.chkGravaDebugXML.AutoSize = True
        Me.chkGravaDebugXML.Checked = True
        Me.chkGravaDebugXML.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGravaDebugXML.Location = New System.Drawing.Point(553, 36)
        Me.chkGravaDebugXML.Name = "chkGravaDebugXML"
        Me.chkGravaDebugXML.Size = New System.Drawing.Size(106, 17)
        Me.chkGravaDebugXML.TabIndex = 20
        Me.chkGravaDebugXML.Text = "Grava debug.xml"
        Me.chkGravaDebugXML.UseVisualStyleBackColor = True
        '
        'chkEnviarSEFAZ
        '
        Me.chkEnviarSEFAZ.AutoSize = True
        Me.chkEnviarSEFAZ.Location = New System.Drawing.Point(553, 13)
        Me.chkEnviarSEFAZ.Name = "chkEnviarSEFAZ"
        Me.chkEnviarSEFAZ.Size = New System.Drawing.Size(142, 17)
        Me.chkEnviarSEFAZ.TabIndex = 19
        Me.chkEnviarSEFAZ.Text = "Enviar XML para SEFAZ"
        Me.chkEnviarSEFAZ.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "UF Origem:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(208, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Timeout (ms):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "WebServices:"
        '
        'cmbNFeUFOrigem
        '
        Me.cmbNFeUFOrigem.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeUFOrigem.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeUFOrigem.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeUFOrigem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeUFOrigem.FormattingEnabled = True
        Me.cmbNFeUFOrigem.Location = New System.Drawing.Point(98, 60)
        Me.cmbNFeUFOrigem.Name = "cmbNFeUFOrigem"
        Me.cmbNFeUFOrigem.Size = New System.Drawing.Size(104, 21)
        Me.cmbNFeUFOrigem.SQL = Nothing
        Me.cmbNFeUFOrigem.TabIndex = 17
        '
        'cmbNFeWebServices
        '
        Me.cmbNFeWebServices.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeWebServices.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeWebServices.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeWebServices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeWebServices.FormattingEnabled = True
        Me.cmbNFeWebServices.Location = New System.Drawing.Point(98, 33)
        Me.cmbNFeWebServices.Name = "cmbNFeWebServices"
        Me.cmbNFeWebServices.Size = New System.Drawing.Size(104, 21)
        Me.cmbNFeWebServices.SQL = Nothing
        Me.cmbNFeWebServices.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Ambiente:"
        '
        'cmbAmbiente
        '
        Me.cmbAmbiente.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbAmbiente.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbAmbiente.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbAmbiente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAmbiente.FormattingEnabled = True
        Me.cmbAmbiente.Location = New System.Drawing.Point(98, 6)
        Me.cmbAmbiente.Name = "cmbAmbiente"
        Me.cmbAmbiente.Size = New System.Drawing.Size(104, 21)
        Me.cmbAmbiente.SQL = Nothing
        Me.cmbAmbiente.TabIndex = 15
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 437)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(785, 22)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(16, 17)
        Me.lblStatus.Text = "..."
        '
        'tabTestes
        '
        Me.tabTestes.Controls.Add(Me.TabPage1)
        Me.tabTestes.Controls.Add(Me.TabPage3)
        Me.tabTestes.Controls.Add(Me.TabPage2)
        Me.tabTestes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabTestes.Location = New System.Drawing.Point(0, 130)
        Me.tabTestes.LockedTabs = False
        Me.tabTestes.Name = "tabTestes"
        Me.tabTestes.SelectedIndex = 0
        Me.tabTestes.Size = New System.Drawing.Size(785, 307)
        Me.tabTestes.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtXMLInput)
        Me.TabPage1.Controls.Add(Me.tbXML)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(777, 281)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "XML Entrada"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtXMLInput
        '
        Me.txtXMLInput.AllowDrop = True
        Me.txtXMLInput.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtXMLInput.Caret.HighlightCurrentLine = True
        Me.txtXMLInput.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtXMLInput.ConfigurationManager.Language = "xml"
        Me.txtXMLInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtXMLInput.Indentation.ShowGuides = True
        Me.txtXMLInput.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtXMLInput.Indentation.TabWidth = 4
        Me.txtXMLInput.Indentation.UseTabs = False
        Me.txtXMLInput.IsBraceMatching = True
        Me.txtXMLInput.Location = New System.Drawing.Point(3, 28)
        Me.txtXMLInput.Margins.Margin0.Width = 30
        Me.txtXMLInput.Margins.Margin1.IsClickable = True
        Me.txtXMLInput.Margins.Margin2.Width = 20
        Me.txtXMLInput.Name = "txtXMLInput"
        Me.txtXMLInput.Size = New System.Drawing.Size(771, 250)
        Me.txtXMLInput.Styles.BraceBad.FontName = "Verdana"
        Me.txtXMLInput.Styles.BraceLight.BackColor = System.Drawing.Color.Black
        Me.txtXMLInput.Styles.BraceLight.FontName = "Verdana"
        Me.txtXMLInput.Styles.BraceLight.ForeColor = System.Drawing.Color.Red
        Me.txtXMLInput.Styles.ControlChar.FontName = "Verdana"
        Me.txtXMLInput.Styles.Default.FontName = "Verdana"
        Me.txtXMLInput.Styles.IndentGuide.FontName = "Verdana"
        Me.txtXMLInput.Styles.LastPredefined.FontName = "Verdana"
        Me.txtXMLInput.Styles.LineNumber.FontName = "Verdana"
        Me.txtXMLInput.Styles.Max.FontName = "Verdana"
        Me.txtXMLInput.TabIndex = 8
        '
        'tbXML
        '
        Me.tbXML.BTPermissoes = "IMP,GR,IDT,TST"
        Me.tbXML.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.btGravar, Me.ToolStripSeparator1, Me.btIdentar, Me.ToolStripButton1})
        Me.tbXML.Location = New System.Drawing.Point(3, 3)
        Me.tbXML.Name = "tbXML"
        Me.tbXML.Size = New System.Drawing.Size(771, 25)
        Me.tbXML.TabIndex = 3
        Me.tbXML.Text = "MivirexToolStrip1"
        Me.tbXML.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'btImportar
        '
        Me.btImportar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btImportar.Image = CType(resources.GetObject("btImportar.Image"), System.Drawing.Image)
        Me.btImportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImportar.Name = "btImportar"
        Me.btImportar.Size = New System.Drawing.Size(23, 22)
        Me.btImportar.Tag = "IMP"
        Me.btImportar.Text = "Importar XML"
        '
        'btGravar
        '
        Me.btGravar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGravar.Image = CType(resources.GetObject("btGravar.Image"), System.Drawing.Image)
        Me.btGravar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGravar.Name = "btGravar"
        Me.btGravar.Size = New System.Drawing.Size(23, 22)
        Me.btGravar.Tag = "GR"
        Me.btGravar.Text = "Gravar "
        Me.btGravar.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btIdentar
        '
        Me.btIdentar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btIdentar.Image = CType(resources.GetObject("btIdentar.Image"), System.Drawing.Image)
        Me.btIdentar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btIdentar.Name = "btIdentar"
        Me.btIdentar.Size = New System.Drawing.Size(23, 22)
        Me.btIdentar.Tag = "IDT"
        Me.btIdentar.Text = "Identar XML"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Tag = "TST"
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtXMLOut)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(777, 281)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "XML Debug"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtXMLOut
        '
        Me.txtXMLOut.AllowDrop = True
        Me.txtXMLOut.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtXMLOut.Caret.HighlightCurrentLine = True
        Me.txtXMLOut.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtXMLOut.ConfigurationManager.Language = "xml"
        Me.txtXMLOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtXMLOut.Indentation.ShowGuides = True
        Me.txtXMLOut.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtXMLOut.Indentation.TabWidth = 4
        Me.txtXMLOut.Indentation.UseTabs = False
        Me.txtXMLOut.IsBraceMatching = True
        Me.txtXMLOut.Location = New System.Drawing.Point(0, 0)
        Me.txtXMLOut.Margins.Margin0.Width = 30
        Me.txtXMLOut.Margins.Margin1.IsClickable = True
        Me.txtXMLOut.Margins.Margin2.Width = 20
        Me.txtXMLOut.Name = "txtXMLOut"
        Me.txtXMLOut.Size = New System.Drawing.Size(777, 281)
        Me.txtXMLOut.Styles.BraceBad.FontName = "Verdana"
        Me.txtXMLOut.Styles.BraceLight.BackColor = System.Drawing.Color.Black
        Me.txtXMLOut.Styles.BraceLight.FontName = "Verdana"
        Me.txtXMLOut.Styles.BraceLight.ForeColor = System.Drawing.Color.Red
        Me.txtXMLOut.Styles.ControlChar.FontName = "Verdana"
        Me.txtXMLOut.Styles.Default.FontName = "Verdana"
        Me.txtXMLOut.Styles.IndentGuide.FontName = "Verdana"
        Me.txtXMLOut.Styles.LastPredefined.FontName = "Verdana"
        Me.txtXMLOut.Styles.LineNumber.FontName = "Verdana"
        Me.txtXMLOut.Styles.Max.FontName = "Verdana"
        Me.txtXMLOut.TabIndex = 9
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tabResults)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(777, 281)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Retorno do Processo"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.TabPage4)
        Me.tabResults.Controls.Add(Me.TabPage5)
        Me.tabResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabResults.Location = New System.Drawing.Point(3, 113)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.SelectedIndex = 0
        Me.tabResults.Size = New System.Drawing.Size(771, 165)
        Me.tabResults.TabIndex = 2
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtDebugSqlPosGatilho)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(763, 139)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "SQL Pós Gatilho"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtDebugSqlPosGatilho
        '
        Me.txtDebugSqlPosGatilho.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtDebugSqlPosGatilho.Caret.CurrentLineBackgroundColor = System.Drawing.Color.LightYellow
        Me.txtDebugSqlPosGatilho.Caret.HighlightCurrentLine = True
        Me.txtDebugSqlPosGatilho.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtDebugSqlPosGatilho.ConfigurationManager.Language = "pgsql"
        Me.txtDebugSqlPosGatilho.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDebugSqlPosGatilho.Indentation.IndentWidth = 4
        Me.txtDebugSqlPosGatilho.Indentation.ShowGuides = True
        Me.txtDebugSqlPosGatilho.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtDebugSqlPosGatilho.Indentation.UseTabs = False
        Me.txtDebugSqlPosGatilho.IsBraceMatching = True
        Me.txtDebugSqlPosGatilho.Location = New System.Drawing.Point(3, 3)
        Me.txtDebugSqlPosGatilho.Margins.Margin0.Width = 30
        Me.txtDebugSqlPosGatilho.Margins.Margin2.Width = 20
        Me.txtDebugSqlPosGatilho.Name = "txtDebugSqlPosGatilho"
        Me.txtDebugSqlPosGatilho.Size = New System.Drawing.Size(757, 133)
        Me.txtDebugSqlPosGatilho.Styles.BraceBad.FontName = "Verdana"
        Me.txtDebugSqlPosGatilho.Styles.BraceLight.FontName = "Verdana"
        Me.txtDebugSqlPosGatilho.Styles.ControlChar.FontName = "Verdana"
        Me.txtDebugSqlPosGatilho.Styles.Default.FontName = "Verdana"
        Me.txtDebugSqlPosGatilho.Styles.IndentGuide.FontName = "Verdana"
        Me.txtDebugSqlPosGatilho.Styles.LastPredefined.FontName = "Verdana"
        Me.txtDebugSqlPosGatilho.Styles.LineNumber.FontName = "Verdana"
        Me.txtDebugSqlPosGatilho.Styles.Max.FontName = "Verdana"
        Me.txtDebugSqlPosGatilho.TabIndex = 20
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txtDebugXMLAtual)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(763, 139)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "XML Gerado/Retornado"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'txtDebugXMLAtual
        '
        Me.txtDebugXMLAtual.AllowDrop = True
        Me.txtDebugXMLAtual.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtDebugXMLAtual.Caret.HighlightCurrentLine = True
        Me.txtDebugXMLAtual.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtDebugXMLAtual.ConfigurationManager.Language = "xml"
        Me.txtDebugXMLAtual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDebugXMLAtual.Indentation.ShowGuides = True
        Me.txtDebugXMLAtual.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtDebugXMLAtual.Indentation.TabWidth = 4
        Me.txtDebugXMLAtual.Indentation.UseTabs = False
        Me.txtDebugXMLAtual.IsBraceMatching = True
        Me.txtDebugXMLAtual.LineWrap.Mode = ScintillaNet.WrapMode.Word
        Me.txtDebugXMLAtual.Location = New System.Drawing.Point(3, 3)
        Me.txtDebugXMLAtual.Margins.Margin0.Width = 30
        Me.txtDebugXMLAtual.Margins.Margin1.IsClickable = True
        Me.txtDebugXMLAtual.Margins.Margin2.Width = 20
        Me.txtDebugXMLAtual.Name = "txtDebugXMLAtual"
        Me.txtDebugXMLAtual.Size = New System.Drawing.Size(757, 133)
        Me.txtDebugXMLAtual.Styles.BraceBad.FontName = "Verdana"
        Me.txtDebugXMLAtual.Styles.BraceLight.BackColor = System.Drawing.Color.Black
        Me.txtDebugXMLAtual.Styles.BraceLight.FontName = "Verdana"
        Me.txtDebugXMLAtual.Styles.BraceLight.ForeColor = System.Drawing.Color.Red
        Me.txtDebugXMLAtual.Styles.ControlChar.FontName = "Verdana"
        Me.txtDebugXMLAtual.Styles.Default.FontName = "Verdana"
        Me.txtDebugXMLAtual.Styles.IndentGuide.FontName = "Verdana"
        Me.txtDebugXMLAtual.Styles.LastPredefined.FontName = "Verdana"
        Me.txtDebugXMLAtual.Styles.LineNumber.FontName = "Verdana"
        Me.txtDebugXMLAtual.Styles.Max.FontName = "Verdana"
        Me.txtDebugXMLAtual.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtDebugExMensagem)
        Me.Panel2.Controls.Add(Me.txtDebugMensagem)
        Me.Panel2.Controls.Add(Me.txtDebugCodErro)
        Me.Panel2.Controls.Add(Me.txtDebugTrigger)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(771, 110)
        Me.Panel2.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Detalhes:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Erro:"
        '
        'txtDebugExMensagem
        '
        Me.txtDebugExMensagem.BackColor = System.Drawing.SystemColors.Window
        Me.txtDebugExMensagem.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtDebugExMensagem.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtDebugExMensagem.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtDebugExMensagem.EnterToTab = True
        Me.txtDebugExMensagem.Location = New System.Drawing.Point(76, 55)
        Me.txtDebugExMensagem.Mascara = Nothing
        Me.txtDebugExMensagem.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtDebugExMensagem.Multiline = True
        Me.txtDebugExMensagem.Name = "txtDebugExMensagem"
        Me.txtDebugExMensagem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDebugExMensagem.Size = New System.Drawing.Size(690, 48)
        Me.txtDebugExMensagem.TabIndex = 1
        Me.txtDebugExMensagem.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtDebugMensagem
        '
        Me.txtDebugMensagem.BackColor = System.Drawing.SystemColors.Window
        Me.txtDebugMensagem.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtDebugMensagem.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtDebugMensagem.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtDebugMensagem.EnterToTab = True
        Me.txtDebugMensagem.Location = New System.Drawing.Point(132, 29)
        Me.txtDebugMensagem.Mascara = Nothing
        Me.txtDebugMensagem.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtDebugMensagem.Name = "txtDebugMensagem"
        Me.txtDebugMensagem.Size = New System.Drawing.Size(634, 20)
        Me.txtDebugMensagem.TabIndex = 1
        Me.txtDebugMensagem.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtDebugCodErro
        '
        Me.txtDebugCodErro.BackColor = System.Drawing.SystemColors.Window
        Me.txtDebugCodErro.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtDebugCodErro.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtDebugCodErro.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtDebugCodErro.EnterToTab = True
        Me.txtDebugCodErro.Location = New System.Drawing.Point(76, 29)
        Me.txtDebugCodErro.Mascara = Nothing
        Me.txtDebugCodErro.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtDebugCodErro.Name = "txtDebugCodErro"
        Me.txtDebugCodErro.Size = New System.Drawing.Size(50, 20)
        Me.txtDebugCodErro.TabIndex = 1
        Me.txtDebugCodErro.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtDebugTrigger
        '
        Me.txtDebugTrigger.BackColor = System.Drawing.SystemColors.Window
        Me.txtDebugTrigger.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtDebugTrigger.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtDebugTrigger.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtDebugTrigger.EnterToTab = True
        Me.txtDebugTrigger.Location = New System.Drawing.Point(76, 3)
        Me.txtDebugTrigger.Mascara = Nothing
        Me.txtDebugTrigger.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtDebugTrigger.Name = "txtDebugTrigger"
        Me.txtDebugTrigger.Size = New System.Drawing.Size(119, 20)
        Me.txtDebugTrigger.TabIndex = 1
        Me.txtDebugTrigger.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Gatilho:"
        '
        'frmGatilhosTestes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 459)
        Me.Controls.Add(Me.tabTestes)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmGatilhosTestes"
        Me.Text = "Testes de Gatilho"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpbTimer.ResumeLayout(False)
        Me.gpbTimer.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tabTestes.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.txtXMLInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbXML.ResumeLayout(False)
        Me.tbXML.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.txtXMLOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.tabResults.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.txtDebugSqlPosGatilho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.txtDebugXMLAtual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNFeWebServices As RePro.MivirexComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbAmbiente As RePro.MivirexComboBox
    Friend WithEvents cmdIniciaProcesso As System.Windows.Forms.Button
    Friend WithEvents cmdCarregaConfigs As System.Windows.Forms.Button
    Friend WithEvents chkExecutaAtualizacoes As System.Windows.Forms.CheckBox
    Friend WithEvents chkGravaDebugXML As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnviarSEFAZ As System.Windows.Forms.CheckBox
    Friend WithEvents cmdConsultarStatusSefaz As System.Windows.Forms.Button
    Friend WithEvents cmbNFeUFOrigem As RePro.MivirexComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtWSTimeOut As RePro.MivirexTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tabTestes As RePro.MivirexTabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tbXML As RePro.MivirexToolStrip
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btGravar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btIdentar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDebugExMensagem As RePro.MivirexTextBox
    Friend WithEvents txtDebugMensagem As RePro.MivirexTextBox
    Friend WithEvents txtDebugCodErro As RePro.MivirexTextBox
    Friend WithEvents txtDebugTrigger As RePro.MivirexTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdIniciaTimer As System.Windows.Forms.Button
    Friend WithEvents tmrGatilhos As System.Windows.Forms.Timer
    Friend WithEvents gpbTimer As System.Windows.Forms.GroupBox
    Friend WithEvents txtTimerQtde As RePro.MivirexTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tabResults As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtXMLInput As ScintillaNet.Scintilla
    Friend WithEvents txtXMLOut As ScintillaNet.Scintilla
    Friend WithEvents txtDebugXMLAtual As ScintillaNet.Scintilla
    Friend WithEvents txtDebugSqlPosGatilho As ScintillaNet.Scintilla
End Class
