<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasChaves
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasChaves))
        Me.pnlChavesItens = New System.Windows.Forms.Panel()
        Me.pnlItem = New System.Windows.Forms.Panel()
        Me.txtNomeElementoDV = New RePro.MivirexTextBox()
        Me.chkMod11 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFuncao = New System.Windows.Forms.Label()
        Me.txtNomeChave = New RePro.MivirexTextBox()
        Me.gpbElementos = New System.Windows.Forms.GroupBox()
        Me.txtID = New RePro.MivirexTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTipo = New RePro.MivirexTextBox()
        Me.txtNome = New RePro.MivirexTextBox()
        Me.txtOrdem = New RePro.MivirexTextBox()
        Me.txtMascara = New RePro.MivirexTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtObs = New RePro.MivirexTextBox()
        Me.tbDados = New RePro.MivirexToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvChavesItens = New RePro.MivirexGridView()
        Me.cmbTemplate = New RePro.MivirexComboBox()
        Me.tbPadrao = New RePro.MivirexToolStrip()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.dgvChaves = New RePro.MivirexGridView()
        Me.lblDigitos = New System.Windows.Forms.Label()
        Me.pnlChavesItens.SuspendLayout()
        Me.pnlItem.SuspendLayout()
        Me.gpbElementos.SuspendLayout()
        Me.tbDados.SuspendLayout()
        CType(Me.dgvChavesItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPadrao.SuspendLayout()
        CType(Me.dgvChaves, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlChavesItens
        '
        Me.pnlChavesItens.Controls.Add(Me.pnlItem)
        Me.pnlChavesItens.Controls.Add(Me.tbPadrao)
        Me.pnlChavesItens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlChavesItens.Location = New System.Drawing.Point(240, 0)
        Me.pnlChavesItens.Name = "pnlChavesItens"
        Me.pnlChavesItens.Size = New System.Drawing.Size(549, 463)
        Me.pnlChavesItens.TabIndex = 1
        '
        'pnlItem
        '
        Me.pnlItem.Controls.Add(Me.lblDigitos)
        Me.pnlItem.Controls.Add(Me.txtNomeElementoDV)
        Me.pnlItem.Controls.Add(Me.chkMod11)
        Me.pnlItem.Controls.Add(Me.Label1)
        Me.pnlItem.Controls.Add(Me.lblFuncao)
        Me.pnlItem.Controls.Add(Me.txtNomeChave)
        Me.pnlItem.Controls.Add(Me.gpbElementos)
        Me.pnlItem.Controls.Add(Me.txtObs)
        Me.pnlItem.Controls.Add(Me.tbDados)
        Me.pnlItem.Controls.Add(Me.Label3)
        Me.pnlItem.Controls.Add(Me.Label9)
        Me.pnlItem.Controls.Add(Me.Label2)
        Me.pnlItem.Controls.Add(Me.dgvChavesItens)
        Me.pnlItem.Controls.Add(Me.cmbTemplate)
        Me.pnlItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItem.Location = New System.Drawing.Point(0, 25)
        Me.pnlItem.Name = "pnlItem"
        Me.pnlItem.Size = New System.Drawing.Size(549, 438)
        Me.pnlItem.TabIndex = 0
        '
        'txtNomeElementoDV
        '
        Me.txtNomeElementoDV.BackColor = System.Drawing.SystemColors.Window
        Me.txtNomeElementoDV.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtNomeElementoDV.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtNomeElementoDV.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtNomeElementoDV.Enabled = False
        Me.txtNomeElementoDV.EnterToTab = True
        Me.txtNomeElementoDV.Location = New System.Drawing.Point(90, 85)
        Me.txtNomeElementoDV.Mascara = Nothing
        Me.txtNomeElementoDV.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtNomeElementoDV.MaxLength = 25
        Me.txtNomeElementoDV.Name = "txtNomeElementoDV"
        Me.txtNomeElementoDV.Size = New System.Drawing.Size(99, 20)
        Me.txtNomeElementoDV.TabIndex = 3
        Me.txtNomeElementoDV.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'chkMod11
        '
        Me.chkMod11.AutoSize = True
        Me.chkMod11.Location = New System.Drawing.Point(90, 62)
        Me.chkMod11.Name = "chkMod11"
        Me.chkMod11.Size = New System.Drawing.Size(117, 17)
        Me.chkMod11.TabIndex = 2
        Me.chkMod11.Text = "Calcular Módulo 11"
        Me.chkMod11.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nome Chave:"
        '
        'lblFuncao
        '
        Me.lblFuncao.AutoSize = True
        Me.lblFuncao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuncao.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblFuncao.Location = New System.Drawing.Point(290, 12)
        Me.lblFuncao.Name = "lblFuncao"
        Me.lblFuncao.Size = New System.Drawing.Size(19, 13)
        Me.lblFuncao.TabIndex = 6
        Me.lblFuncao.Text = "..."
        '
        'txtNomeChave
        '
        Me.txtNomeChave.BackColor = System.Drawing.SystemColors.Window
        Me.txtNomeChave.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtNomeChave.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtNomeChave.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtNomeChave.EnterToTab = True
        Me.txtNomeChave.Location = New System.Drawing.Point(90, 9)
        Me.txtNomeChave.Mascara = Nothing
        Me.txtNomeChave.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtNomeChave.MaxLength = 50
        Me.txtNomeChave.Name = "txtNomeChave"
        Me.txtNomeChave.Size = New System.Drawing.Size(194, 20)
        Me.txtNomeChave.TabIndex = 0
        Me.txtNomeChave.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'gpbElementos
        '
        Me.gpbElementos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbElementos.Controls.Add(Me.txtID)
        Me.gpbElementos.Controls.Add(Me.Label6)
        Me.gpbElementos.Controls.Add(Me.txtTipo)
        Me.gpbElementos.Controls.Add(Me.txtNome)
        Me.gpbElementos.Controls.Add(Me.txtOrdem)
        Me.gpbElementos.Controls.Add(Me.txtMascara)
        Me.gpbElementos.Controls.Add(Me.Label4)
        Me.gpbElementos.Controls.Add(Me.Label5)
        Me.gpbElementos.Controls.Add(Me.Label8)
        Me.gpbElementos.Controls.Add(Me.Label7)
        Me.gpbElementos.Location = New System.Drawing.Point(6, 367)
        Me.gpbElementos.Name = "gpbElementos"
        Me.gpbElementos.Size = New System.Drawing.Size(537, 65)
        Me.gpbElementos.TabIndex = 4
        Me.gpbElementos.TabStop = False
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.Window
        Me.txtID.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtID.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtID.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtID.EnterToTab = True
        Me.txtID.Location = New System.Drawing.Point(47, 31)
        Me.txtID.Mascara = Nothing
        Me.txtID.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtID.MaxLength = 6
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(123, 20)
        Me.txtID.TabIndex = 1
        Me.txtID.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(99, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "ID"
        '
        'txtTipo
        '
        Me.txtTipo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTipo.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtTipo.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtTipo.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtTipo.Enabled = False
        Me.txtTipo.EnterToTab = True
        Me.txtTipo.Location = New System.Drawing.Point(281, 31)
        Me.txtTipo.Mascara = Nothing
        Me.txtTipo.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtTipo.MaxLength = 25
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(35, 20)
        Me.txtTipo.TabIndex = 3
        Me.txtTipo.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtNome
        '
        Me.txtNome.BackColor = System.Drawing.SystemColors.Window
        Me.txtNome.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtNome.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtNome.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtNome.Enabled = False
        Me.txtNome.EnterToTab = True
        Me.txtNome.Location = New System.Drawing.Point(176, 31)
        Me.txtNome.Mascara = Nothing
        Me.txtNome.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtNome.MaxLength = 25
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(99, 20)
        Me.txtNome.TabIndex = 2
        Me.txtNome.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtOrdem
        '
        Me.txtOrdem.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrdem.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtOrdem.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtOrdem.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtOrdem.EnterToTab = True
        Me.txtOrdem.Location = New System.Drawing.Point(6, 31)
        Me.txtOrdem.Mascara = "00"
        Me.txtOrdem.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtOrdem.MaxLength = 2
        Me.txtOrdem.Name = "txtOrdem"
        Me.txtOrdem.Size = New System.Drawing.Size(35, 20)
        Me.txtOrdem.TabIndex = 0
        Me.txtOrdem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOrdem.TipoDados = RePro.MivirexTextBox.DataType.Numerico
        '
        'txtMascara
        '
        Me.txtMascara.BackColor = System.Drawing.SystemColors.Window
        Me.txtMascara.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMascara.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMascara.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMascara.EnterToTab = True
        Me.txtMascara.Location = New System.Drawing.Point(322, 31)
        Me.txtMascara.Mascara = Nothing
        Me.txtMascara.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMascara.MaxLength = 255
        Me.txtMascara.Name = "txtMascara"
        Me.txtMascara.Size = New System.Drawing.Size(209, 20)
        Me.txtMascara.TabIndex = 4
        Me.txtMascara.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "#"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(402, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Máscara"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(208, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Nome"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(284, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Tipo"
        '
        'txtObs
        '
        Me.txtObs.BackColor = System.Drawing.SystemColors.Window
        Me.txtObs.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtObs.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtObs.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtObs.EnterToTab = True
        Me.txtObs.Location = New System.Drawing.Point(90, 111)
        Me.txtObs.Mascara = Nothing
        Me.txtObs.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtObs.MaxLength = 255
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(453, 20)
        Me.txtObs.TabIndex = 4
        Me.txtObs.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'tbDados
        '
        Me.tbDados.BTPermissoes = "IN,ED,CR,CA,GR,EX,IM,BU,PR,FL,IMP,EXP"
        Me.tbDados.Dock = System.Windows.Forms.DockStyle.None
        Me.tbDados.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton9})
        Me.tbDados.Location = New System.Drawing.Point(9, 339)
        Me.tbDados.Name = "tbDados"
        Me.tbDados.Size = New System.Drawing.Size(127, 25)
        Me.tbDados.TabIndex = 4
        Me.tbDados.Text = "MivirexToolStrip1"
        Me.tbDados.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Tag = "IN"
        Me.ToolStripButton5.Text = "Inserir"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Tag = "ED"
        Me.ToolStripButton6.Text = "Editar"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Enabled = False
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Tag = "GR"
        Me.ToolStripButton7.Text = "Gravar"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Enabled = False
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Tag = "CA"
        Me.ToolStripButton8.Text = "Cancelar"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Enabled = False
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Tag = "EX"
        Me.ToolStripButton9.Text = "Apagar"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Template Ref:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Retorno DV:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Observação:"
        '
        'dgvChavesItens
        '
        Me.dgvChavesItens.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvChavesItens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvChavesItens.ConnectionString = Nothing
        Me.dgvChavesItens.IsBusy = False
        Me.dgvChavesItens.Location = New System.Drawing.Point(9, 137)
        Me.dgvChavesItens.Name = "dgvChavesItens"
        Me.dgvChavesItens.SelectOnReaload = True
        Me.dgvChavesItens.Size = New System.Drawing.Size(537, 199)
        Me.dgvChavesItens.SQL = ""
        Me.dgvChavesItens.TabIndex = 5
        '
        'cmbTemplate
        '
        Me.cmbTemplate.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbTemplate.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbTemplate.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate.FormattingEnabled = True
        Me.cmbTemplate.Location = New System.Drawing.Point(90, 35)
        Me.cmbTemplate.Name = "cmbTemplate"
        Me.cmbTemplate.Size = New System.Drawing.Size(194, 21)
        Me.cmbTemplate.SQL = Nothing
        Me.cmbTemplate.TabIndex = 1
        '
        'tbPadrao
        '
        Me.tbPadrao.BTPermissoes = "IN,ED,CR,CA,GR,EX,IM,BU,PR,FL,IMP,EXP"
        Me.tbPadrao.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton10, Me.ToolStripButton1, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton14})
        Me.tbPadrao.Location = New System.Drawing.Point(0, 0)
        Me.tbPadrao.Name = "tbPadrao"
        Me.tbPadrao.Size = New System.Drawing.Size(549, 25)
        Me.tbPadrao.TabIndex = 6
        Me.tbPadrao.Text = "MivirexToolStrip1"
        Me.tbPadrao.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Tag = "IN"
        Me.ToolStripButton10.Text = "Inserir"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Tag = "ED"
        Me.ToolStripButton1.Text = "Editar"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Enabled = False
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton12.Tag = "GR"
        Me.ToolStripButton12.Text = "Gravar"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Enabled = False
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Tag = "CA"
        Me.ToolStripButton13.Text = "Cancelar"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Enabled = False
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton14.Tag = "EX"
        Me.ToolStripButton14.Text = "Apagar"
        '
        'dgvChaves
        '
        Me.dgvChaves.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvChaves.ConnectionString = Nothing
        Me.dgvChaves.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvChaves.IsBusy = False
        Me.dgvChaves.Location = New System.Drawing.Point(0, 0)
        Me.dgvChaves.Name = "dgvChaves"
        Me.dgvChaves.SelectOnReaload = True
        Me.dgvChaves.Size = New System.Drawing.Size(240, 463)
        Me.dgvChaves.SQL = ""
        Me.dgvChaves.TabIndex = 0
        '
        'lblDigitos
        '
        Me.lblDigitos.AutoSize = True
        Me.lblDigitos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDigitos.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblDigitos.Location = New System.Drawing.Point(290, 38)
        Me.lblDigitos.Name = "lblDigitos"
        Me.lblDigitos.Size = New System.Drawing.Size(66, 13)
        Me.lblDigitos.TabIndex = 7
        Me.lblDigitos.Text = "00 Dígitos"
        '
        'frmFerramentasChaves
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 463)
        Me.Controls.Add(Me.pnlChavesItens)
        Me.Controls.Add(Me.dgvChaves)
        Me.Name = "frmFerramentasChaves"
        Me.Text = "Criação de Chaves"
        Me.pnlChavesItens.ResumeLayout(False)
        Me.pnlChavesItens.PerformLayout()
        Me.pnlItem.ResumeLayout(False)
        Me.pnlItem.PerformLayout()
        Me.gpbElementos.ResumeLayout(False)
        Me.gpbElementos.PerformLayout()
        Me.tbDados.ResumeLayout(False)
        Me.tbDados.PerformLayout()
        CType(Me.dgvChavesItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPadrao.ResumeLayout(False)
        Me.tbPadrao.PerformLayout()
        CType(Me.dgvChaves, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvChaves As RePro.MivirexGridView
    Friend WithEvents pnlChavesItens As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNomeChave As RePro.MivirexTextBox
    Friend WithEvents dgvChavesItens As RePro.MivirexGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtObs As RePro.MivirexTextBox
    Friend WithEvents tbDados As RePro.MivirexToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents gpbElementos As System.Windows.Forms.GroupBox
    Friend WithEvents tbPadrao As RePro.MivirexToolStrip
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlItem As System.Windows.Forms.Panel
    Friend WithEvents lblFuncao As System.Windows.Forms.Label
    Friend WithEvents txtOrdem As RePro.MivirexTextBox
    Friend WithEvents txtMascara As RePro.MivirexTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNome As RePro.MivirexTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtID As RePro.MivirexTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTemplate As RePro.MivirexComboBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTipo As RePro.MivirexTextBox
    Friend WithEvents txtNomeElementoDV As RePro.MivirexTextBox
    Friend WithEvents chkMod11 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDigitos As System.Windows.Forms.Label
End Class
