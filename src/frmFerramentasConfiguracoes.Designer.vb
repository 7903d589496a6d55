<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasConfiguracoes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tabConfiguracoes As System.Windows.Forms.TabControl
    Friend WithEvents tbCertificado As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCertificado As System.Windows.Forms.Button
    Friend WithEvents tbConexao As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasConfiguracoes))
        Me.tabConfiguracoes = New System.Windows.Forms.TabControl()
        Me.tbConexao = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.cmdTestarConexao = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdProcurar2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbCertificado = New System.Windows.Forms.TabPage()
        Me.txtCertInfoAdic = New System.Windows.Forms.TextBox()
        Me.fraCertificadoDados = New System.Windows.Forms.GroupBox()
        Me.lblCertAssunto = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCertInicial = New System.Windows.Forms.Label()
        Me.lblCertValidade = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCertificado = New System.Windows.Forms.Button()
        Me.tbEFe = New System.Windows.Forms.TabPage()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmdLogotipo = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.picLogotipo = New System.Windows.Forms.PictureBox()
        Me.lblImpressora = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbPastasArquivos = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdPastaProtocolos = New System.Windows.Forms.Button()
        Me.cmdPastaSchemas = New System.Windows.Forms.Button()
        Me.cmdPastaRepositorio = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbReproServer = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbEmail = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmdMailTestar = New System.Windows.Forms.Button()
        Me.chkMailSSL = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtMailNFEBodyText = New ScintillaNet.Scintilla()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtMailNFEBodyHTML = New ScintillaNet.Scintilla()
        Me.chkMailHTML = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tbPadrao = New System.Windows.Forms.ToolStrip()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btCancelar = New System.Windows.Forms.ToolStripButton()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtConnPassword = New RePro.MivirexTextBox()
        Me.txtConnString = New RePro.MivirexTextBox()
        Me.txtCertNome = New RePro.MivirexTextBox()
        Me.cmbNFeTimer = New RePro.MivirexComboBox()
        Me.cmbNFeUFWS = New RePro.MivirexComboBox()
        Me.txtWSTimeOut = New RePro.MivirexTextBox()
        Me.txtNFeDANFELogo = New RePro.MivirexTextBox()
        Me.txtMargRight = New RePro.MivirexTextBox()
        Me.txtMargLeft = New RePro.MivirexTextBox()
        Me.txtMargBottom = New RePro.MivirexTextBox()
        Me.txtMargTop = New RePro.MivirexTextBox()
        Me.txtNFeDANFEcopias = New RePro.MivirexTextBox()
        Me.cmbNFeDANFEMod = New RePro.MivirexComboBox()
        Me.cmbNFeDANFETp = New RePro.MivirexComboBox()
        Me.cmbNFeTpAmb = New RePro.MivirexComboBox()
        Me.txtNFeNameSpace = New RePro.MivirexTextBox()
        Me.cmbNFeUF = New RePro.MivirexComboBox()
        Me.txtPastaProtocolos = New RePro.MivirexTextBox()
        Me.txtPastaSchemas = New RePro.MivirexTextBox()
        Me.txtPastaRepositorio = New RePro.MivirexTextBox()
        Me.txtTcpIP = New RePro.MivirexTextBox()
        Me.txtTcpPort = New RePro.MivirexTextBox()
        Me.txtMailTestDest = New RePro.MivirexTextBox()
        Me.txtMailTestFrom = New RePro.MivirexTextBox()
        Me.txtMailLoginPassword = New RePro.MivirexTextBox()
        Me.txtMailPort = New RePro.MivirexTextBox()
        Me.txtMailNFESubject = New RePro.MivirexTextBox()
        Me.txtMailLoginUsername = New RePro.MivirexTextBox()
        Me.txtMailSMTP = New RePro.MivirexTextBox()
        Me.tabConfiguracoes.SuspendLayout()
        Me.tbConexao.SuspendLayout()
        Me.tbCertificado.SuspendLayout()
        Me.fraCertificadoDados.SuspendLayout()
        Me.tbEFe.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.picLogotipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPastasArquivos.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tbReproServer.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbEmail.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.txtMailNFEBodyText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.txtMailNFEBodyHTML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPadrao.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabConfiguracoes
        '
        Me.tabConfiguracoes.Controls.Add(Me.tbConexao)
        Me.tabConfiguracoes.Controls.Add(Me.tbCertificado)
        Me.tabConfiguracoes.Controls.Add(Me.tbEFe)
        Me.tabConfiguracoes.Controls.Add(Me.tbPastasArquivos)
        Me.tabConfiguracoes.Controls.Add(Me.tbReproServer)
        Me.tabConfiguracoes.Controls.Add(Me.tbEmail)
        Me.tabConfiguracoes.Location = New System.Drawing.Point(12, 28)
        Me.tabConfiguracoes.Name = "tabConfiguracoes"
        Me.tabConfiguracoes.SelectedIndex = 0
        Me.tabConfiguracoes.Size = New System.Drawing.Size(765, 423)
        Me.tabConfiguracoes.TabIndex = 0
        '
        'tbConexao
        '
        Me.tbConexao.Controls.Add(Me.TextBox2)
        Me.tbConexao.Controls.Add(Me.cmdTestarConexao)
        Me.tbConexao.Controls.Add(Me.Label10)
        Me.tbConexao.Controls.Add(Me.txtConnPassword)
        Me.tbConexao.Controls.Add(Me.cmdProcurar2)
        Me.tbConexao.Controls.Add(Me.txtConnString)
        Me.tbConexao.Controls.Add(Me.Label5)
        Me.tbConexao.Location = New System.Drawing.Point(4, 22)
        Me.tbConexao.Name = "tbConexao"
        Me.tbConexao.Padding = New System.Windows.Forms.Padding(3)
        Me.tbConexao.Size = New System.Drawing.Size(757, 397)
        Me.tbConexao.TabIndex = 1
        Me.tbConexao.Text = "Conexão"
        Me.tbConexao.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox2.Location = New System.Drawing.Point(3, 324)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(751, 70)
        Me.TextBox2.TabIndex = 27
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'cmdTestarConexao
        '
        Me.cmdTestarConexao.Location = New System.Drawing.Point(116, 127)
        Me.cmdTestarConexao.Name = "cmdTestarConexao"
        Me.cmdTestarConexao.Size = New System.Drawing.Size(134, 23)
        Me.cmdTestarConexao.TabIndex = 26
        Me.cmdTestarConexao.Text = "Testar Conexão"
        Me.cmdTestarConexao.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "[DB.Password]"
        '
        'cmdProcurar2
        '
        Me.cmdProcurar2.Location = New System.Drawing.Point(661, 40)
        Me.cmdProcurar2.Name = "cmdProcurar2"
        Me.cmdProcurar2.Size = New System.Drawing.Size(90, 20)
        Me.cmdProcurar2.TabIndex = 5
        Me.cmdProcurar2.Text = "Procurar"
        Me.cmdProcurar2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "String de Conexão:"
        '
        'tbCertificado
        '
        Me.tbCertificado.Controls.Add(Me.txtCertNome)
        Me.tbCertificado.Controls.Add(Me.txtCertInfoAdic)
        Me.tbCertificado.Controls.Add(Me.fraCertificadoDados)
        Me.tbCertificado.Controls.Add(Me.Label1)
        Me.tbCertificado.Controls.Add(Me.cmdCertificado)
        Me.tbCertificado.Location = New System.Drawing.Point(4, 22)
        Me.tbCertificado.Name = "tbCertificado"
        Me.tbCertificado.Padding = New System.Windows.Forms.Padding(3)
        Me.tbCertificado.Size = New System.Drawing.Size(757, 397)
        Me.tbCertificado.TabIndex = 0
        Me.tbCertificado.Text = "Certificado"
        Me.tbCertificado.UseVisualStyleBackColor = True
        '
        'txtCertInfoAdic
        '
        Me.txtCertInfoAdic.AcceptsReturn = True
        Me.txtCertInfoAdic.AcceptsTab = True
        Me.txtCertInfoAdic.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertInfoAdic.Location = New System.Drawing.Point(7, 184)
        Me.txtCertInfoAdic.Multiline = True
        Me.txtCertInfoAdic.Name = "txtCertInfoAdic"
        Me.txtCertInfoAdic.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCertInfoAdic.Size = New System.Drawing.Size(743, 207)
        Me.txtCertInfoAdic.TabIndex = 2
        Me.txtCertInfoAdic.WordWrap = False
        '
        'fraCertificadoDados
        '
        Me.fraCertificadoDados.Controls.Add(Me.lblCertAssunto)
        Me.fraCertificadoDados.Controls.Add(Me.Label4)
        Me.fraCertificadoDados.Controls.Add(Me.lblCertInicial)
        Me.fraCertificadoDados.Controls.Add(Me.lblCertValidade)
        Me.fraCertificadoDados.Controls.Add(Me.Label3)
        Me.fraCertificadoDados.Controls.Add(Me.Label2)
        Me.fraCertificadoDados.Location = New System.Drawing.Point(6, 79)
        Me.fraCertificadoDados.Name = "fraCertificadoDados"
        Me.fraCertificadoDados.Size = New System.Drawing.Size(745, 99)
        Me.fraCertificadoDados.TabIndex = 13
        Me.fraCertificadoDados.TabStop = False
        Me.fraCertificadoDados.Text = "Dados do Certificado"
        '
        'lblCertAssunto
        '
        Me.lblCertAssunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertAssunto.Location = New System.Drawing.Point(100, 16)
        Me.lblCertAssunto.Name = "lblCertAssunto"
        Me.lblCertAssunto.Size = New System.Drawing.Size(639, 36)
        Me.lblCertAssunto.TabIndex = 5
        Me.lblCertAssunto.Text = "..."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Certificado:"
        '
        'lblCertInicial
        '
        Me.lblCertInicial.AutoSize = True
        Me.lblCertInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertInicial.Location = New System.Drawing.Point(100, 52)
        Me.lblCertInicial.Name = "lblCertInicial"
        Me.lblCertInicial.Size = New System.Drawing.Size(75, 13)
        Me.lblCertInicial.TabIndex = 3
        Me.lblCertInicial.Text = "dd/mm/yyyy"
        '
        'lblCertValidade
        '
        Me.lblCertValidade.AutoSize = True
        Me.lblCertValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertValidade.Location = New System.Drawing.Point(100, 76)
        Me.lblCertValidade.Name = "lblCertValidade"
        Me.lblCertValidade.Size = New System.Drawing.Size(75, 13)
        Me.lblCertValidade.TabIndex = 2
        Me.lblCertValidade.Text = "dd/mm/yyyy"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Data Validade:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Data Inicial:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Certificado:"
        '
        'cmdCertificado
        '
        Me.cmdCertificado.Location = New System.Drawing.Point(597, 6)
        Me.cmdCertificado.Name = "cmdCertificado"
        Me.cmdCertificado.Size = New System.Drawing.Size(154, 23)
        Me.cmdCertificado.TabIndex = 1
        Me.cmdCertificado.Text = "Certificado"
        Me.cmdCertificado.UseVisualStyleBackColor = True
        '
        'tbEFe
        '
        Me.tbEFe.Controls.Add(Me.cmbNFeTimer)
        Me.tbEFe.Controls.Add(Me.cmbNFeUFWS)
        Me.tbEFe.Controls.Add(Me.txtWSTimeOut)
        Me.tbEFe.Controls.Add(Me.Label27)
        Me.tbEFe.Controls.Add(Me.Label28)
        Me.tbEFe.Controls.Add(Me.Label33)
        Me.tbEFe.Controls.Add(Me.Label15)
        Me.tbEFe.Controls.Add(Me.GroupBox3)
        Me.tbEFe.Controls.Add(Me.Label14)
        Me.tbEFe.Controls.Add(Me.Label13)
        Me.tbEFe.Controls.Add(Me.cmbNFeTpAmb)
        Me.tbEFe.Controls.Add(Me.txtNFeNameSpace)
        Me.tbEFe.Controls.Add(Me.cmbNFeUF)
        Me.tbEFe.Location = New System.Drawing.Point(4, 22)
        Me.tbEFe.Name = "tbEFe"
        Me.tbEFe.Size = New System.Drawing.Size(757, 397)
        Me.tbEFe.TabIndex = 2
        Me.tbEFe.Text = "NFe"
        Me.tbEFe.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(595, 43)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 13)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "Timeout(ms):"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(435, 43)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(51, 13)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "UF WS:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(9, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(81, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "Timer de Envio:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Ambiente:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtNFeDANFELogo)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.cmdLogotipo)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.lblImpressora)
        Me.GroupBox3.Controls.Add(Me.txtNFeDANFEcopias)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.cmbNFeDANFEMod)
        Me.GroupBox3.Controls.Add(Me.cmbNFeDANFETp)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 165)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(751, 229)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "DANFE "
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.txtMargRight)
        Me.GroupBox6.Controls.Add(Me.txtMargLeft)
        Me.GroupBox6.Controls.Add(Me.txtMargBottom)
        Me.GroupBox6.Controls.Add(Me.txtMargTop)
        Me.GroupBox6.Location = New System.Drawing.Point(467, 153)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(218, 71)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Margens"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(96, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(23, 13)
        Me.Label32.TabIndex = 35
        Me.Label32.Text = "Dir:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(96, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 13)
        Me.Label31.TabIndex = 35
        Me.Label31.Text = "Inf:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(28, 13)
        Me.Label30.TabIndex = 35
        Me.Label30.Text = "Esq:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 13)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "Sup:"
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(106, 94)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(35, 20)
        Me.Button2.TabIndex = 4
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmdLogotipo
        '
        Me.cmdLogotipo.FlatAppearance.BorderSize = 0
        Me.cmdLogotipo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdLogotipo.Image = CType(resources.GetObject("cmdLogotipo.Image"), System.Drawing.Image)
        Me.cmdLogotipo.Location = New System.Drawing.Point(106, 69)
        Me.cmdLogotipo.Name = "cmdLogotipo"
        Me.cmdLogotipo.Size = New System.Drawing.Size(35, 20)
        Me.cmdLogotipo.TabIndex = 2
        Me.cmdLogotipo.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.picLogotipo)
        Me.GroupBox4.Location = New System.Drawing.Point(467, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(284, 150)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Logotipo"
        '
        'picLogotipo
        '
        Me.picLogotipo.Location = New System.Drawing.Point(11, 17)
        Me.picLogotipo.Name = "picLogotipo"
        Me.picLogotipo.Size = New System.Drawing.Size(262, 122)
        Me.picLogotipo.TabIndex = 0
        Me.picLogotipo.TabStop = False
        '
        'lblImpressora
        '
        Me.lblImpressora.AutoSize = True
        Me.lblImpressora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpressora.Location = New System.Drawing.Point(147, 98)
        Me.lblImpressora.Name = "lblImpressora"
        Me.lblImpressora.Size = New System.Drawing.Size(76, 13)
        Me.lblImpressora.TabIndex = 9
        Me.lblImpressora.Text = "PrinterName"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 123)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Cópias:"
        Me.Label21.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 98)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Impressora:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 73)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Caminho Logotipo:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Modelo DANFE:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Tipo Impressão:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "NameSpace:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(239, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "UF:"
        '
        'tbPastasArquivos
        '
        Me.tbPastasArquivos.Controls.Add(Me.TextBox1)
        Me.tbPastasArquivos.Controls.Add(Me.GroupBox5)
        Me.tbPastasArquivos.Location = New System.Drawing.Point(4, 22)
        Me.tbPastasArquivos.Name = "tbPastasArquivos"
        Me.tbPastasArquivos.Size = New System.Drawing.Size(757, 397)
        Me.tbPastasArquivos.TabIndex = 3
        Me.tbPastasArquivos.Text = "Pastas e Arquivos"
        Me.tbPastasArquivos.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox1.Location = New System.Drawing.Point(0, 290)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(757, 107)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.cmdPastaProtocolos)
        Me.GroupBox5.Controls.Add(Me.txtPastaProtocolos)
        Me.GroupBox5.Controls.Add(Me.cmdPastaSchemas)
        Me.GroupBox5.Controls.Add(Me.cmdPastaRepositorio)
        Me.GroupBox5.Controls.Add(Me.txtPastaSchemas)
        Me.GroupBox5.Controls.Add(Me.txtPastaRepositorio)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(751, 100)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Pastas "
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 47)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "Protocolos:"
        '
        'cmdPastaProtocolos
        '
        Me.cmdPastaProtocolos.FlatAppearance.BorderSize = 2
        Me.cmdPastaProtocolos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPastaProtocolos.Image = CType(resources.GetObject("cmdPastaProtocolos.Image"), System.Drawing.Image)
        Me.cmdPastaProtocolos.Location = New System.Drawing.Point(400, 44)
        Me.cmdPastaProtocolos.Name = "cmdPastaProtocolos"
        Me.cmdPastaProtocolos.Size = New System.Drawing.Size(35, 20)
        Me.cmdPastaProtocolos.TabIndex = 13
        Me.cmdPastaProtocolos.UseVisualStyleBackColor = True
        '
        'cmdPastaSchemas
        '
        Me.cmdPastaSchemas.FlatAppearance.BorderSize = 2
        Me.cmdPastaSchemas.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPastaSchemas.Image = CType(resources.GetObject("cmdPastaSchemas.Image"), System.Drawing.Image)
        Me.cmdPastaSchemas.Location = New System.Drawing.Point(400, 70)
        Me.cmdPastaSchemas.Name = "cmdPastaSchemas"
        Me.cmdPastaSchemas.Size = New System.Drawing.Size(35, 20)
        Me.cmdPastaSchemas.TabIndex = 11
        Me.cmdPastaSchemas.UseVisualStyleBackColor = True
        '
        'cmdPastaRepositorio
        '
        Me.cmdPastaRepositorio.FlatAppearance.BorderSize = 2
        Me.cmdPastaRepositorio.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPastaRepositorio.Image = CType(resources.GetObject("cmdPastaRepositorio.Image"), System.Drawing.Image)
        Me.cmdPastaRepositorio.Location = New System.Drawing.Point(400, 18)
        Me.cmdPastaRepositorio.Name = "cmdPastaRepositorio"
        Me.cmdPastaRepositorio.Size = New System.Drawing.Size(35, 20)
        Me.cmdPastaRepositorio.TabIndex = 8
        Me.cmdPastaRepositorio.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 73)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(54, 13)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "Schemas:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(63, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Repositório:"
        '
        'tbReproServer
        '
        Me.tbReproServer.Controls.Add(Me.GroupBox1)
        Me.tbReproServer.Location = New System.Drawing.Point(4, 22)
        Me.tbReproServer.Name = "tbReproServer"
        Me.tbReproServer.Size = New System.Drawing.Size(757, 397)
        Me.tbReproServer.TabIndex = 4
        Me.tbReproServer.Text = "RePro Server"
        Me.tbReproServer.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTcpIP)
        Me.GroupBox1.Controls.Add(Me.txtTcpPort)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(751, 77)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LAN"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Porta de Conexão:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "IP de Escuta:"
        '
        'tbEmail
        '
        Me.tbEmail.Controls.Add(Me.GroupBox7)
        Me.tbEmail.Controls.Add(Me.chkMailSSL)
        Me.tbEmail.Controls.Add(Me.Label36)
        Me.tbEmail.Controls.Add(Me.TabControl2)
        Me.tbEmail.Controls.Add(Me.chkMailHTML)
        Me.tbEmail.Controls.Add(Me.Label35)
        Me.tbEmail.Controls.Add(Me.Label34)
        Me.tbEmail.Controls.Add(Me.Label12)
        Me.tbEmail.Controls.Add(Me.Label11)
        Me.tbEmail.Controls.Add(Me.txtMailLoginPassword)
        Me.tbEmail.Controls.Add(Me.txtMailPort)
        Me.tbEmail.Controls.Add(Me.txtMailNFESubject)
        Me.tbEmail.Controls.Add(Me.txtMailLoginUsername)
        Me.tbEmail.Controls.Add(Me.txtMailSMTP)
        Me.tbEmail.Location = New System.Drawing.Point(4, 22)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(757, 397)
        Me.tbEmail.TabIndex = 5
        Me.tbEmail.Text = "E-Mail"
        Me.tbEmail.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.txtMailTestDest)
        Me.GroupBox7.Controls.Add(Me.txtMailTestFrom)
        Me.GroupBox7.Controls.Add(Me.cmdMailTestar)
        Me.GroupBox7.Location = New System.Drawing.Point(425, 13)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(325, 95)
        Me.GroupBox7.TabIndex = 8
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Teste de envio"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 45)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(83, 13)
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "E-Mail de envio:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 19)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(90, 13)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "E-Mail de retorno:"
        '
        'cmdMailTestar
        '
        Me.cmdMailTestar.Location = New System.Drawing.Point(244, 66)
        Me.cmdMailTestar.Name = "cmdMailTestar"
        Me.cmdMailTestar.Size = New System.Drawing.Size(75, 23)
        Me.cmdMailTestar.TabIndex = 2
        Me.cmdMailTestar.Text = "Testar"
        Me.cmdMailTestar.UseVisualStyleBackColor = True
        '
        'chkMailSSL
        '
        Me.chkMailSSL.AutoSize = True
        Me.chkMailSSL.Location = New System.Drawing.Point(125, 39)
        Me.chkMailSSL.Name = "chkMailSSL"
        Me.chkMailSSL.Size = New System.Drawing.Size(46, 17)
        Me.chkMailSSL.TabIndex = 2
        Me.chkMailSSL.Text = "SSL"
        Me.chkMailSSL.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 40)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(35, 13)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "Porta:"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(6, 140)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(748, 254)
        Me.TabControl2.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtMailNFEBodyText)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(740, 228)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Corpo Texto"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtMailNFEBodyText
        '
        Me.txtMailNFEBodyText.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtMailNFEBodyText.Caret.CurrentLineBackgroundColor = System.Drawing.Color.LightYellow
        Me.txtMailNFEBodyText.Caret.HighlightCurrentLine = True
        Me.txtMailNFEBodyText.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtMailNFEBodyText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMailNFEBodyText.Indentation.IndentWidth = 4
        Me.txtMailNFEBodyText.Indentation.ShowGuides = True
        Me.txtMailNFEBodyText.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtMailNFEBodyText.Indentation.UseTabs = False
        Me.txtMailNFEBodyText.IsBraceMatching = True
        Me.txtMailNFEBodyText.Location = New System.Drawing.Point(3, 3)
        Me.txtMailNFEBodyText.Margins.Margin0.Width = 30
        Me.txtMailNFEBodyText.Margins.Margin2.Width = 20
        Me.txtMailNFEBodyText.Name = "txtMailNFEBodyText"
        Me.txtMailNFEBodyText.Size = New System.Drawing.Size(734, 222)
        Me.txtMailNFEBodyText.Styles.BraceBad.FontName = "Verdana"
        Me.txtMailNFEBodyText.Styles.BraceLight.FontName = "Verdana"
        Me.txtMailNFEBodyText.Styles.ControlChar.FontName = "Verdana"
        Me.txtMailNFEBodyText.Styles.Default.FontName = "Verdana"
        Me.txtMailNFEBodyText.Styles.IndentGuide.FontName = "Verdana"
        Me.txtMailNFEBodyText.Styles.LastPredefined.FontName = "Verdana"
        Me.txtMailNFEBodyText.Styles.LineNumber.FontName = "Verdana"
        Me.txtMailNFEBodyText.Styles.Max.FontName = "Verdana"
        Me.txtMailNFEBodyText.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtMailNFEBodyHTML)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(740, 228)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Corpo HTML"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtMailNFEBodyHTML
        '
        Me.txtMailNFEBodyHTML.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtMailNFEBodyHTML.Caret.HighlightCurrentLine = True
        Me.txtMailNFEBodyHTML.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtMailNFEBodyHTML.ConfigurationManager.Language = "html"
        Me.txtMailNFEBodyHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMailNFEBodyHTML.Indentation.ShowGuides = True
        Me.txtMailNFEBodyHTML.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtMailNFEBodyHTML.Indentation.TabWidth = 4
        Me.txtMailNFEBodyHTML.Indentation.UseTabs = False
        Me.txtMailNFEBodyHTML.IsBraceMatching = True
        Me.txtMailNFEBodyHTML.Location = New System.Drawing.Point(3, 3)
        Me.txtMailNFEBodyHTML.Margins.Margin0.Width = 30
        Me.txtMailNFEBodyHTML.Margins.Margin1.IsClickable = True
        Me.txtMailNFEBodyHTML.Margins.Margin2.Width = 20
        Me.txtMailNFEBodyHTML.Name = "txtMailNFEBodyHTML"
        Me.txtMailNFEBodyHTML.Size = New System.Drawing.Size(734, 222)
        Me.txtMailNFEBodyHTML.Styles.BraceBad.FontName = "Verdana"
        Me.txtMailNFEBodyHTML.Styles.BraceLight.BackColor = System.Drawing.Color.Black
        Me.txtMailNFEBodyHTML.Styles.BraceLight.FontName = "Verdana"
        Me.txtMailNFEBodyHTML.Styles.BraceLight.ForeColor = System.Drawing.Color.Red
        Me.txtMailNFEBodyHTML.Styles.ControlChar.FontName = "Verdana"
        Me.txtMailNFEBodyHTML.Styles.Default.FontName = "Verdana"
        Me.txtMailNFEBodyHTML.Styles.IndentGuide.FontName = "Verdana"
        Me.txtMailNFEBodyHTML.Styles.LastPredefined.FontName = "Verdana"
        Me.txtMailNFEBodyHTML.Styles.LineNumber.FontName = "Verdana"
        Me.txtMailNFEBodyHTML.Styles.Max.FontName = "Verdana"
        Me.txtMailNFEBodyHTML.TabIndex = 6
        '
        'chkMailHTML
        '
        Me.chkMailHTML.AutoSize = True
        Me.chkMailHTML.Location = New System.Drawing.Point(270, 39)
        Me.chkMailHTML.Name = "chkMailHTML"
        Me.chkMailHTML.Size = New System.Drawing.Size(104, 17)
        Me.chkMailHTML.TabIndex = 3
        Me.chkMailHTML.Text = "E-mail em HTML"
        Me.chkMailHTML.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 117)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(48, 13)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Assunto:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 91)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 13)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Senha:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 65)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Usuário:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "SMTP:"
        '
        'tbPadrao
        '
        Me.tbPadrao.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSalvar, Me.btCancelar})
        Me.tbPadrao.Location = New System.Drawing.Point(0, 0)
        Me.tbPadrao.Name = "tbPadrao"
        Me.tbPadrao.Size = New System.Drawing.Size(789, 25)
        Me.tbPadrao.TabIndex = 1
        Me.tbPadrao.Text = "ToolStrip1"
        '
        'btSalvar
        '
        Me.btSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSalvar.Image = CType(resources.GetObject("btSalvar.Image"), System.Drawing.Image)
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(23, 22)
        Me.btSalvar.Tag = "GR"
        Me.btSalvar.Text = "Salvar Configurações"
        '
        'btCancelar
        '
        Me.btCancelar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancelar.Image = CType(resources.GetObject("btCancelar.Image"), System.Drawing.Image)
        Me.btCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(23, 22)
        Me.btCancelar.Tag = "LD"
        Me.btCancelar.Text = "Cancelar Alterações"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'txtConnPassword
        '
        Me.txtConnPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtConnPassword.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtConnPassword.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtConnPassword.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtConnPassword.EnterToTab = True
        Me.txtConnPassword.Location = New System.Drawing.Point(116, 101)
        Me.txtConnPassword.Mascara = Nothing
        Me.txtConnPassword.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtConnPassword.Name = "txtConnPassword"
        Me.txtConnPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtConnPassword.Size = New System.Drawing.Size(181, 20)
        Me.txtConnPassword.TabIndex = 6
        Me.txtConnPassword.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtConnString
        '
        Me.txtConnString.AcceptsReturn = True
        Me.txtConnString.BackColor = System.Drawing.SystemColors.Window
        Me.txtConnString.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtConnString.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtConnString.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtConnString.EnterToTab = False
        Me.txtConnString.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConnString.Location = New System.Drawing.Point(116, 6)
        Me.txtConnString.Mascara = Nothing
        Me.txtConnString.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtConnString.Multiline = True
        Me.txtConnString.Name = "txtConnString"
        Me.txtConnString.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtConnString.Size = New System.Drawing.Size(539, 89)
        Me.txtConnString.TabIndex = 4
        Me.txtConnString.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtCertNome
        '
        Me.txtCertNome.BackColor = System.Drawing.SystemColors.Window
        Me.txtCertNome.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtCertNome.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtCertNome.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtCertNome.EnterToTab = True
        Me.txtCertNome.Location = New System.Drawing.Point(69, 6)
        Me.txtCertNome.Mascara = Nothing
        Me.txtCertNome.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtCertNome.Multiline = True
        Me.txtCertNome.Name = "txtCertNome"
        Me.txtCertNome.Size = New System.Drawing.Size(522, 67)
        Me.txtCertNome.TabIndex = 0
        Me.txtCertNome.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'cmbNFeTimer
        '
        Me.cmbNFeTimer.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeTimer.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeTimer.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeTimer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeTimer.FormattingEnabled = True
        Me.cmbNFeTimer.Location = New System.Drawing.Point(96, 13)
        Me.cmbNFeTimer.Name = "cmbNFeTimer"
        Me.cmbNFeTimer.Size = New System.Drawing.Size(92, 21)
        Me.cmbNFeTimer.SQL = Nothing
        Me.cmbNFeTimer.TabIndex = 3
        '
        'cmbNFeUFWS
        '
        Me.cmbNFeUFWS.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeUFWS.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeUFWS.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeUFWS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeUFWS.FormattingEnabled = True
        Me.cmbNFeUFWS.Location = New System.Drawing.Point(492, 39)
        Me.cmbNFeUFWS.Name = "cmbNFeUFWS"
        Me.cmbNFeUFWS.Size = New System.Drawing.Size(92, 21)
        Me.cmbNFeUFWS.SQL = Nothing
        Me.cmbNFeUFWS.TabIndex = 8
        '
        'txtWSTimeOut
        '
        Me.txtWSTimeOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtWSTimeOut.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtWSTimeOut.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtWSTimeOut.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtWSTimeOut.EnterToTab = True
        Me.txtWSTimeOut.Location = New System.Drawing.Point(668, 40)
        Me.txtWSTimeOut.Mascara = "###,##0"
        Me.txtWSTimeOut.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtWSTimeOut.MaxLength = 7
        Me.txtWSTimeOut.Name = "txtWSTimeOut"
        Me.txtWSTimeOut.Size = New System.Drawing.Size(76, 20)
        Me.txtWSTimeOut.TabIndex = 5
        Me.txtWSTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtWSTimeOut.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'txtNFeDANFELogo
        '
        Me.txtNFeDANFELogo.BackColor = System.Drawing.SystemColors.Window
        Me.txtNFeDANFELogo.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtNFeDANFELogo.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtNFeDANFELogo.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtNFeDANFELogo.EnterToTab = True
        Me.txtNFeDANFELogo.Location = New System.Drawing.Point(150, 69)
        Me.txtNFeDANFELogo.Mascara = Nothing
        Me.txtNFeDANFELogo.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtNFeDANFELogo.Name = "txtNFeDANFELogo"
        Me.txtNFeDANFELogo.Size = New System.Drawing.Size(311, 20)
        Me.txtNFeDANFELogo.TabIndex = 3
        Me.txtNFeDANFELogo.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtMargRight
        '
        Me.txtMargRight.BackColor = System.Drawing.SystemColors.Window
        Me.txtMargRight.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMargRight.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMargRight.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMargRight.EnterToTab = True
        Me.txtMargRight.Location = New System.Drawing.Point(131, 45)
        Me.txtMargRight.Mascara = "#00"
        Me.txtMargRight.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMargRight.MaxLength = 3
        Me.txtMargRight.Name = "txtMargRight"
        Me.txtMargRight.Size = New System.Drawing.Size(47, 20)
        Me.txtMargRight.TabIndex = 3
        Me.txtMargRight.Text = "210"
        Me.txtMargRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMargRight.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'txtMargLeft
        '
        Me.txtMargLeft.BackColor = System.Drawing.SystemColors.Window
        Me.txtMargLeft.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMargLeft.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMargLeft.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMargLeft.EnterToTab = True
        Me.txtMargLeft.Location = New System.Drawing.Point(43, 45)
        Me.txtMargLeft.Mascara = "#00"
        Me.txtMargLeft.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMargLeft.MaxLength = 3
        Me.txtMargLeft.Name = "txtMargLeft"
        Me.txtMargLeft.Size = New System.Drawing.Size(47, 20)
        Me.txtMargLeft.TabIndex = 2
        Me.txtMargLeft.Text = "210"
        Me.txtMargLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMargLeft.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'txtMargBottom
        '
        Me.txtMargBottom.BackColor = System.Drawing.SystemColors.Window
        Me.txtMargBottom.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMargBottom.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMargBottom.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMargBottom.EnterToTab = True
        Me.txtMargBottom.Location = New System.Drawing.Point(131, 19)
        Me.txtMargBottom.Mascara = "#00"
        Me.txtMargBottom.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMargBottom.MaxLength = 3
        Me.txtMargBottom.Name = "txtMargBottom"
        Me.txtMargBottom.Size = New System.Drawing.Size(47, 20)
        Me.txtMargBottom.TabIndex = 1
        Me.txtMargBottom.Text = "210"
        Me.txtMargBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMargBottom.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'txtMargTop
        '
        Me.txtMargTop.BackColor = System.Drawing.SystemColors.Window
        Me.txtMargTop.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMargTop.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMargTop.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMargTop.EnterToTab = True
        Me.txtMargTop.Location = New System.Drawing.Point(43, 19)
        Me.txtMargTop.Mascara = "#00"
        Me.txtMargTop.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMargTop.MaxLength = 3
        Me.txtMargTop.Name = "txtMargTop"
        Me.txtMargTop.Size = New System.Drawing.Size(47, 20)
        Me.txtMargTop.TabIndex = 0
        Me.txtMargTop.Text = "210"
        Me.txtMargTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMargTop.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'txtNFeDANFEcopias
        '
        Me.txtNFeDANFEcopias.BackColor = System.Drawing.SystemColors.Window
        Me.txtNFeDANFEcopias.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtNFeDANFEcopias.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtNFeDANFEcopias.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtNFeDANFEcopias.EnterToTab = True
        Me.txtNFeDANFEcopias.Location = New System.Drawing.Point(106, 120)
        Me.txtNFeDANFEcopias.Mascara = Nothing
        Me.txtNFeDANFEcopias.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtNFeDANFEcopias.MaxLength = 1
        Me.txtNFeDANFEcopias.Name = "txtNFeDANFEcopias"
        Me.txtNFeDANFEcopias.Size = New System.Drawing.Size(46, 20)
        Me.txtNFeDANFEcopias.TabIndex = 5
        Me.txtNFeDANFEcopias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNFeDANFEcopias.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        Me.txtNFeDANFEcopias.Visible = False
        '
        'cmbNFeDANFEMod
        '
        Me.cmbNFeDANFEMod.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeDANFEMod.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeDANFEMod.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeDANFEMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeDANFEMod.FormattingEnabled = True
        Me.cmbNFeDANFEMod.Location = New System.Drawing.Point(106, 43)
        Me.cmbNFeDANFEMod.Name = "cmbNFeDANFEMod"
        Me.cmbNFeDANFEMod.Size = New System.Drawing.Size(355, 21)
        Me.cmbNFeDANFEMod.SQL = Nothing
        Me.cmbNFeDANFEMod.TabIndex = 1
        '
        'cmbNFeDANFETp
        '
        Me.cmbNFeDANFETp.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeDANFETp.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeDANFETp.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeDANFETp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeDANFETp.FormattingEnabled = True
        Me.cmbNFeDANFETp.Location = New System.Drawing.Point(106, 16)
        Me.cmbNFeDANFETp.Name = "cmbNFeDANFETp"
        Me.cmbNFeDANFETp.Size = New System.Drawing.Size(115, 21)
        Me.cmbNFeDANFETp.SQL = Nothing
        Me.cmbNFeDANFETp.TabIndex = 0
        '
        'cmbNFeTpAmb
        '
        Me.cmbNFeTpAmb.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeTpAmb.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeTpAmb.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeTpAmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeTpAmb.FormattingEnabled = True
        Me.cmbNFeTpAmb.Location = New System.Drawing.Point(96, 40)
        Me.cmbNFeTpAmb.Name = "cmbNFeTpAmb"
        Me.cmbNFeTpAmb.Size = New System.Drawing.Size(137, 21)
        Me.cmbNFeTpAmb.SQL = Nothing
        Me.cmbNFeTpAmb.TabIndex = 6
        '
        'txtNFeNameSpace
        '
        Me.txtNFeNameSpace.BackColor = System.Drawing.SystemColors.Window
        Me.txtNFeNameSpace.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtNFeNameSpace.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtNFeNameSpace.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtNFeNameSpace.EnterToTab = True
        Me.txtNFeNameSpace.Location = New System.Drawing.Point(96, 67)
        Me.txtNFeNameSpace.Mascara = Nothing
        Me.txtNFeNameSpace.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtNFeNameSpace.Name = "txtNFeNameSpace"
        Me.txtNFeNameSpace.Size = New System.Drawing.Size(333, 20)
        Me.txtNFeNameSpace.TabIndex = 9
        Me.txtNFeNameSpace.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'cmbNFeUF
        '
        Me.cmbNFeUF.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeUF.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeUF.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeUF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeUF.FormattingEnabled = True
        Me.cmbNFeUF.Location = New System.Drawing.Point(269, 40)
        Me.cmbNFeUF.Name = "cmbNFeUF"
        Me.cmbNFeUF.Size = New System.Drawing.Size(160, 21)
        Me.cmbNFeUF.SQL = Nothing
        Me.cmbNFeUF.TabIndex = 7
        '
        'txtPastaProtocolos
        '
        Me.txtPastaProtocolos.BackColor = System.Drawing.SystemColors.Window
        Me.txtPastaProtocolos.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtPastaProtocolos.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtPastaProtocolos.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtPastaProtocolos.EnterToTab = True
        Me.txtPastaProtocolos.Location = New System.Drawing.Point(88, 44)
        Me.txtPastaProtocolos.Mascara = Nothing
        Me.txtPastaProtocolos.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtPastaProtocolos.Name = "txtPastaProtocolos"
        Me.txtPastaProtocolos.Size = New System.Drawing.Size(306, 20)
        Me.txtPastaProtocolos.TabIndex = 12
        Me.txtPastaProtocolos.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtPastaSchemas
        '
        Me.txtPastaSchemas.BackColor = System.Drawing.SystemColors.Window
        Me.txtPastaSchemas.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtPastaSchemas.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtPastaSchemas.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtPastaSchemas.EnterToTab = True
        Me.txtPastaSchemas.Location = New System.Drawing.Point(88, 70)
        Me.txtPastaSchemas.Mascara = Nothing
        Me.txtPastaSchemas.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtPastaSchemas.Name = "txtPastaSchemas"
        Me.txtPastaSchemas.Size = New System.Drawing.Size(306, 20)
        Me.txtPastaSchemas.TabIndex = 7
        Me.txtPastaSchemas.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtPastaRepositorio
        '
        Me.txtPastaRepositorio.BackColor = System.Drawing.SystemColors.Window
        Me.txtPastaRepositorio.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtPastaRepositorio.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtPastaRepositorio.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtPastaRepositorio.EnterToTab = True
        Me.txtPastaRepositorio.Location = New System.Drawing.Point(88, 18)
        Me.txtPastaRepositorio.Mascara = Nothing
        Me.txtPastaRepositorio.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtPastaRepositorio.Name = "txtPastaRepositorio"
        Me.txtPastaRepositorio.Size = New System.Drawing.Size(306, 20)
        Me.txtPastaRepositorio.TabIndex = 4
        Me.txtPastaRepositorio.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtTcpIP
        '
        Me.txtTcpIP.BackColor = System.Drawing.SystemColors.Window
        Me.txtTcpIP.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtTcpIP.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtTcpIP.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtTcpIP.EnterToTab = True
        Me.txtTcpIP.Location = New System.Drawing.Point(118, 19)
        Me.txtTcpIP.Mascara = Nothing
        Me.txtTcpIP.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtTcpIP.MaxLength = 15
        Me.txtTcpIP.Name = "txtTcpIP"
        Me.txtTcpIP.Size = New System.Drawing.Size(145, 20)
        Me.txtTcpIP.TabIndex = 0
        Me.txtTcpIP.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtTcpPort
        '
        Me.txtTcpPort.BackColor = System.Drawing.SystemColors.Window
        Me.txtTcpPort.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtTcpPort.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtTcpPort.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtTcpPort.EnterToTab = True
        Me.txtTcpPort.Location = New System.Drawing.Point(118, 45)
        Me.txtTcpPort.Mascara = Nothing
        Me.txtTcpPort.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtTcpPort.MaxLength = 5
        Me.txtTcpPort.Name = "txtTcpPort"
        Me.txtTcpPort.Size = New System.Drawing.Size(58, 20)
        Me.txtTcpPort.TabIndex = 1
        Me.txtTcpPort.Text = "0"
        Me.txtTcpPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTcpPort.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'txtMailTestDest
        '
        Me.txtMailTestDest.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailTestDest.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMailTestDest.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMailTestDest.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMailTestDest.EnterToTab = True
        Me.txtMailTestDest.Location = New System.Drawing.Point(102, 42)
        Me.txtMailTestDest.Mascara = Nothing
        Me.txtMailTestDest.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMailTestDest.Name = "txtMailTestDest"
        Me.txtMailTestDest.Size = New System.Drawing.Size(217, 20)
        Me.txtMailTestDest.TabIndex = 1
        Me.txtMailTestDest.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtMailTestFrom
        '
        Me.txtMailTestFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailTestFrom.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMailTestFrom.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMailTestFrom.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMailTestFrom.EnterToTab = True
        Me.txtMailTestFrom.Location = New System.Drawing.Point(102, 16)
        Me.txtMailTestFrom.Mascara = Nothing
        Me.txtMailTestFrom.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMailTestFrom.Name = "txtMailTestFrom"
        Me.txtMailTestFrom.Size = New System.Drawing.Size(217, 20)
        Me.txtMailTestFrom.TabIndex = 0
        Me.txtMailTestFrom.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtMailLoginPassword
        '
        Me.txtMailLoginPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailLoginPassword.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMailLoginPassword.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMailLoginPassword.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMailLoginPassword.EnterToTab = True
        Me.txtMailLoginPassword.Location = New System.Drawing.Point(77, 88)
        Me.txtMailLoginPassword.Mascara = Nothing
        Me.txtMailLoginPassword.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMailLoginPassword.MaxLength = 300
        Me.txtMailLoginPassword.Name = "txtMailLoginPassword"
        Me.txtMailLoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtMailLoginPassword.Size = New System.Drawing.Size(297, 20)
        Me.txtMailLoginPassword.TabIndex = 5
        Me.txtMailLoginPassword.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtMailPort
        '
        Me.txtMailPort.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailPort.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMailPort.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMailPort.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMailPort.EnterToTab = True
        Me.txtMailPort.Location = New System.Drawing.Point(77, 37)
        Me.txtMailPort.Mascara = Nothing
        Me.txtMailPort.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMailPort.MaxLength = 5
        Me.txtMailPort.Name = "txtMailPort"
        Me.txtMailPort.Size = New System.Drawing.Size(42, 20)
        Me.txtMailPort.TabIndex = 1
        Me.txtMailPort.Text = "21"
        Me.txtMailPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMailPort.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'txtMailNFESubject
        '
        Me.txtMailNFESubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailNFESubject.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMailNFESubject.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMailNFESubject.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMailNFESubject.EnterToTab = True
        Me.txtMailNFESubject.Location = New System.Drawing.Point(77, 114)
        Me.txtMailNFESubject.Mascara = Nothing
        Me.txtMailNFESubject.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMailNFESubject.MaxLength = 300
        Me.txtMailNFESubject.Name = "txtMailNFESubject"
        Me.txtMailNFESubject.Size = New System.Drawing.Size(673, 20)
        Me.txtMailNFESubject.TabIndex = 6
        Me.txtMailNFESubject.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtMailLoginUsername
        '
        Me.txtMailLoginUsername.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailLoginUsername.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMailLoginUsername.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMailLoginUsername.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMailLoginUsername.EnterToTab = True
        Me.txtMailLoginUsername.Location = New System.Drawing.Point(77, 62)
        Me.txtMailLoginUsername.Mascara = Nothing
        Me.txtMailLoginUsername.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMailLoginUsername.MaxLength = 300
        Me.txtMailLoginUsername.Name = "txtMailLoginUsername"
        Me.txtMailLoginUsername.Size = New System.Drawing.Size(297, 20)
        Me.txtMailLoginUsername.TabIndex = 4
        Me.txtMailLoginUsername.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtMailSMTP
        '
        Me.txtMailSMTP.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailSMTP.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMailSMTP.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMailSMTP.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMailSMTP.EnterToTab = True
        Me.txtMailSMTP.Location = New System.Drawing.Point(77, 13)
        Me.txtMailSMTP.Mascara = Nothing
        Me.txtMailSMTP.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMailSMTP.MaxLength = 300
        Me.txtMailSMTP.Name = "txtMailSMTP"
        Me.txtMailSMTP.Size = New System.Drawing.Size(297, 20)
        Me.txtMailSMTP.TabIndex = 0
        Me.txtMailSMTP.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'frmFerramentasConfiguracoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 463)
        Me.Controls.Add(Me.tbPadrao)
        Me.Controls.Add(Me.tabConfiguracoes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmFerramentasConfiguracoes"
        Me.Text = "Configurações"
        Me.tabConfiguracoes.ResumeLayout(False)
        Me.tbConexao.ResumeLayout(False)
        Me.tbConexao.PerformLayout()
        Me.tbCertificado.ResumeLayout(False)
        Me.tbCertificado.PerformLayout()
        Me.fraCertificadoDados.ResumeLayout(False)
        Me.fraCertificadoDados.PerformLayout()
        Me.tbEFe.ResumeLayout(False)
        Me.tbEFe.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.picLogotipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPastasArquivos.ResumeLayout(False)
        Me.tbPastasArquivos.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tbReproServer.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tbEmail.ResumeLayout(False)
        Me.tbEmail.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.txtMailNFEBodyText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.txtMailNFEBodyHTML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPadrao.ResumeLayout(False)
        Me.tbPadrao.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraCertificadoDados As System.Windows.Forms.GroupBox
    Friend WithEvents lblCertAssunto As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCertInicial As System.Windows.Forms.Label
    Friend WithEvents lblCertValidade As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtConnString As RePro.MivirexTextBox
    Friend WithEvents cmdProcurar2 As System.Windows.Forms.Button
    Friend WithEvents txtConnPassword As RePro.MivirexTextBox
    Friend WithEvents tbPadrao As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbEFe As System.Windows.Forms.TabPage
    Friend WithEvents tbPastasArquivos As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNFeUF As RePro.MivirexComboBox
    Friend WithEvents txtNFeNameSpace As RePro.MivirexTextBox
    Friend WithEvents cmbNFeDANFEMod As RePro.MivirexComboBox
    Friend WithEvents cmbNFeDANFETp As RePro.MivirexComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblImpressora As System.Windows.Forms.Label
    Friend WithEvents txtNFeDANFEcopias As RePro.MivirexTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents picLogotipo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPastaSchemas As RePro.MivirexTextBox
    Friend WithEvents txtPastaRepositorio As RePro.MivirexTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmdPastaSchemas As System.Windows.Forms.Button
    Friend WithEvents cmdPastaRepositorio As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmdPastaProtocolos As System.Windows.Forms.Button
    Friend WithEvents txtPastaProtocolos As RePro.MivirexTextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmdLogotipo As System.Windows.Forms.Button
    Friend WithEvents txtCertInfoAdic As System.Windows.Forms.TextBox
    Friend WithEvents tbReproServer As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTcpPort As RePro.MivirexTextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMargRight As RePro.MivirexTextBox
    Friend WithEvents txtMargLeft As RePro.MivirexTextBox
    Friend WithEvents txtMargBottom As RePro.MivirexTextBox
    Friend WithEvents txtMargTop As RePro.MivirexTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbNFeTpAmb As RePro.MivirexComboBox
    Friend WithEvents txtTcpIP As RePro.MivirexTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtNFeDANFELogo As RePro.MivirexTextBox
    Friend WithEvents txtWSTimeOut As RePro.MivirexTextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbNFeUFWS As RePro.MivirexComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbNFeTimer As RePro.MivirexComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmdTestarConexao As System.Windows.Forms.Button
    Friend WithEvents tbEmail As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMailSMTP As RePro.MivirexTextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chkMailHTML As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMailNFESubject As RePro.MivirexTextBox
    Friend WithEvents txtMailLoginPassword As RePro.MivirexTextBox
    Friend WithEvents txtMailLoginUsername As RePro.MivirexTextBox
    Friend WithEvents txtMailNFEBodyText As ScintillaNet.Scintilla
    Friend WithEvents chkMailSSL As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtMailPort As RePro.MivirexTextBox
    Friend WithEvents txtMailNFEBodyHTML As ScintillaNet.Scintilla
    Friend WithEvents cmdMailTestar As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtMailTestDest As RePro.MivirexTextBox
    Friend WithEvents txtMailTestFrom As RePro.MivirexTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCertNome As RePro.MivirexTextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
End Class
