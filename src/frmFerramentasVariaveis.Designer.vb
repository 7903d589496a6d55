<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasVariaveis
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasVariaveis))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gpbDados = New System.Windows.Forms.GroupBox()
        Me.txtMascara = New RePro.MivirexTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbTipo = New RePro.MivirexComboBox()
        Me.txtDescricao = New RePro.MivirexTextBox()
        Me.txtValor = New RePro.MivirexTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNome = New RePro.MivirexTextBox()
        Me.tbGridSimples = New RePro.MivirexToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.grdvVariaveis = New RePro.MivirexGridView()
        Me.Panel1.SuspendLayout()
        Me.gpbDados.SuspendLayout()
        Me.tbGridSimples.SuspendLayout()
        CType(Me.grdvVariaveis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gpbDados)
        Me.Panel1.Controls.Add(Me.tbGridSimples)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 331)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(787, 130)
        Me.Panel1.TabIndex = 8
        '
        'gpbDados
        '
        Me.gpbDados.Controls.Add(Me.txtMascara)
        Me.gpbDados.Controls.Add(Me.Label5)
        Me.gpbDados.Controls.Add(Me.Label4)
        Me.gpbDados.Controls.Add(Me.cmbTipo)
        Me.gpbDados.Controls.Add(Me.txtDescricao)
        Me.gpbDados.Controls.Add(Me.txtValor)
        Me.gpbDados.Controls.Add(Me.Label3)
        Me.gpbDados.Controls.Add(Me.Label2)
        Me.gpbDados.Controls.Add(Me.Label1)
        Me.gpbDados.Controls.Add(Me.txtNome)
        Me.gpbDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpbDados.Location = New System.Drawing.Point(0, 25)
        Me.gpbDados.Name = "gpbDados"
        Me.gpbDados.Size = New System.Drawing.Size(787, 105)
        Me.gpbDados.TabIndex = 9
        Me.gpbDados.TabStop = False
        Me.gpbDados.Text = "Definidas Pelo Usuário "
        '
        'txtMascara
        '
        Me.txtMascara.BackColor = System.Drawing.SystemColors.Window
        Me.txtMascara.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMascara.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMascara.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMascara.EnterToTab = True
        Me.txtMascara.Location = New System.Drawing.Point(431, 44)
        Me.txtMascara.Mascara = Nothing
        Me.txtMascara.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMascara.MaxLength = 255
        Me.txtMascara.Name = "txtMascara"
        Me.txtMascara.Size = New System.Drawing.Size(269, 20)
        Me.txtMascara.TabIndex = 3
        Me.txtMascara.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(374, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Máscara:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(374, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Tipo:"
        '
        'cmbTipo
        '
        Me.cmbTipo.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbTipo.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbTipo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.FormattingEnabled = True
        Me.cmbTipo.Location = New System.Drawing.Point(431, 19)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(269, 21)
        Me.cmbTipo.SQL = Nothing
        Me.cmbTipo.TabIndex = 1
        '
        'txtDescricao
        '
        Me.txtDescricao.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescricao.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtDescricao.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtDescricao.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtDescricao.EnterToTab = True
        Me.txtDescricao.Location = New System.Drawing.Point(82, 66)
        Me.txtDescricao.Mascara = Nothing
        Me.txtDescricao.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtDescricao.MaxLength = 255
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(618, 20)
        Me.txtDescricao.TabIndex = 4
        Me.txtDescricao.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtValor
        '
        Me.txtValor.BackColor = System.Drawing.SystemColors.Window
        Me.txtValor.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtValor.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtValor.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtValor.EnterToTab = True
        Me.txtValor.Location = New System.Drawing.Point(82, 44)
        Me.txtValor.Mascara = Nothing
        Me.txtValor.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtValor.MaxLength = 255
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(286, 20)
        Me.txtValor.TabIndex = 2
        Me.txtValor.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Descrição:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Valor:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.BackColor = System.Drawing.SystemColors.Window
        Me.txtNome.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtNome.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtNome.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtNome.EnterToTab = True
        Me.txtNome.Location = New System.Drawing.Point(82, 19)
        Me.txtNome.Mascara = Nothing
        Me.txtNome.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtNome.MaxLength = 255
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(286, 20)
        Me.txtNome.TabIndex = 0
        Me.txtNome.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'tbGridSimples
        '
        Me.tbGridSimples.BTPermissoes = "CA,ED,IN,GR,EX"
        Me.tbGridSimples.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton1, Me.ToolStripButton3})
        Me.tbGridSimples.Location = New System.Drawing.Point(0, 0)
        Me.tbGridSimples.Name = "tbGridSimples"
        Me.tbGridSimples.Size = New System.Drawing.Size(787, 25)
        Me.tbGridSimples.TabIndex = 8
        Me.tbGridSimples.Text = "MivirexToolStrip1"
        Me.tbGridSimples.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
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
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Tag = "ED"
        Me.ToolStripButton2.Text = "Editar"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Enabled = False
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Tag = "GR"
        Me.ToolStripButton4.Text = "Gravar"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Tag = "CA"
        Me.ToolStripButton1.Text = "Cancelar"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Enabled = False
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Tag = "EX"
        Me.ToolStripButton3.Text = "Apagar"
        '
        'grdvVariaveis
        '
        Me.grdvVariaveis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdvVariaveis.ConnectionString = Nothing
        Me.grdvVariaveis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdvVariaveis.IsBusy = False
        Me.grdvVariaveis.Location = New System.Drawing.Point(0, 0)
        Me.grdvVariaveis.Name = "grdvVariaveis"
        Me.grdvVariaveis.SelectOnReaload = True
        Me.grdvVariaveis.Size = New System.Drawing.Size(787, 331)
        Me.grdvVariaveis.SQL = ""
        Me.grdvVariaveis.TabIndex = 9
        Me.grdvVariaveis.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
        '
        'frmFerramentasVariaveis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 461)
        Me.Controls.Add(Me.grdvVariaveis)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFerramentasVariaveis"
        Me.Text = "Variáveis"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpbDados.ResumeLayout(False)
        Me.gpbDados.PerformLayout()
        Me.tbGridSimples.ResumeLayout(False)
        Me.tbGridSimples.PerformLayout()
        CType(Me.grdvVariaveis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gpbDados As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As RePro.MivirexComboBox
    Friend WithEvents txtDescricao As RePro.MivirexTextBox
    Friend WithEvents txtValor As RePro.MivirexTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNome As RePro.MivirexTextBox
    Friend WithEvents tbGridSimples As RePro.MivirexToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdvVariaveis As RePro.MivirexGridView
    Friend WithEvents txtMascara As RePro.MivirexTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
