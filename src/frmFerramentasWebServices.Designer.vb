<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasWebServices
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasWebServices))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.gpbDados = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.dgvResult = New RePro.MivirexGridView
        Me.txtURL = New RePro.MivirexTextBox
        Me.cmbNFeServico = New RePro.MivirexComboBox
        Me.cmbNFeTpAmb = New RePro.MivirexComboBox
        Me.cmbNFeUF = New RePro.MivirexComboBox
        Me.tbGridSimples = New RePro.MivirexToolStrip
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.Panel1.SuspendLayout()
        Me.gpbDados.SuspendLayout()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbGridSimples.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gpbDados)
        Me.Panel1.Controls.Add(Me.tbGridSimples)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 328)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(789, 135)
        Me.Panel1.TabIndex = 11
        '
        'gpbDados
        '
        Me.gpbDados.Controls.Add(Me.Label2)
        Me.gpbDados.Controls.Add(Me.Label1)
        Me.gpbDados.Controls.Add(Me.txtURL)
        Me.gpbDados.Controls.Add(Me.cmbNFeServico)
        Me.gpbDados.Controls.Add(Me.Label15)
        Me.gpbDados.Controls.Add(Me.cmbNFeTpAmb)
        Me.gpbDados.Controls.Add(Me.cmbNFeUF)
        Me.gpbDados.Controls.Add(Me.Label13)
        Me.gpbDados.Location = New System.Drawing.Point(0, 25)
        Me.gpbDados.Name = "gpbDados"
        Me.gpbDados.Size = New System.Drawing.Size(786, 107)
        Me.gpbDados.TabIndex = 13
        Me.gpbDados.TabStop = False
        Me.gpbDados.Text = "WebService"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "URL:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Serviço:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Ambiente:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(220, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "UF:"
        '
        'dgvResult
        '
        Me.dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResult.ConnectionString = Nothing
        Me.dgvResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResult.IsBusy = False
        Me.dgvResult.Location = New System.Drawing.Point(0, 0)
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.SelectOnReaload = True
        Me.dgvResult.Size = New System.Drawing.Size(789, 328)
        Me.dgvResult.SQL = ""
        Me.dgvResult.TabIndex = 12
        Me.dgvResult.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
        '
        'txtURL
        '
        Me.txtURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtURL.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtURL.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtURL.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtURL.EnterToTab = True
        Me.txtURL.Location = New System.Drawing.Point(77, 73)
        Me.txtURL.Mascara = Nothing
        Me.txtURL.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(566, 20)
        Me.txtURL.TabIndex = 4
        Me.txtURL.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'cmbNFeServico
        '
        Me.cmbNFeServico.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeServico.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeServico.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeServico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeServico.FormattingEnabled = True
        Me.cmbNFeServico.Location = New System.Drawing.Point(77, 46)
        Me.cmbNFeServico.Name = "cmbNFeServico"
        Me.cmbNFeServico.Size = New System.Drawing.Size(333, 21)
        Me.cmbNFeServico.SQL = Nothing
        Me.cmbNFeServico.TabIndex = 3
        '
        'cmbNFeTpAmb
        '
        Me.cmbNFeTpAmb.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeTpAmb.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeTpAmb.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeTpAmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeTpAmb.FormattingEnabled = True
        Me.cmbNFeTpAmb.Location = New System.Drawing.Point(77, 19)
        Me.cmbNFeTpAmb.Name = "cmbNFeTpAmb"
        Me.cmbNFeTpAmb.Size = New System.Drawing.Size(137, 21)
        Me.cmbNFeTpAmb.SQL = Nothing
        Me.cmbNFeTpAmb.TabIndex = 1
        '
        'cmbNFeUF
        '
        Me.cmbNFeUF.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbNFeUF.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbNFeUF.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbNFeUF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNFeUF.FormattingEnabled = True
        Me.cmbNFeUF.Location = New System.Drawing.Point(250, 19)
        Me.cmbNFeUF.Name = "cmbNFeUF"
        Me.cmbNFeUF.Size = New System.Drawing.Size(160, 21)
        Me.cmbNFeUF.SQL = Nothing
        Me.cmbNFeUF.TabIndex = 2
        '
        'tbGridSimples
        '
        Me.tbGridSimples.BTPermissoes = "CA,ED,IN,GR,EX,IDX"
        Me.tbGridSimples.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripSeparator1, Me.ToolStripButton6})
        Me.tbGridSimples.Location = New System.Drawing.Point(0, 0)
        Me.tbGridSimples.Name = "tbGridSimples"
        Me.tbGridSimples.Size = New System.Drawing.Size(789, 25)
        Me.tbGridSimples.TabIndex = 12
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Tag = "IDX"
        Me.ToolStripButton6.Text = "Importar"
        '
        'frmFerramentasWebServices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 463)
        Me.Controls.Add(Me.dgvResult)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFerramentasWebServices"
        Me.Text = "WebServices"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpbDados.ResumeLayout(False)
        Me.gpbDados.PerformLayout()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbGridSimples.ResumeLayout(False)
        Me.tbGridSimples.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gpbDados As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtURL As RePro.MivirexTextBox
    Friend WithEvents cmbNFeServico As RePro.MivirexComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbNFeTpAmb As RePro.MivirexComboBox
    Friend WithEvents cmbNFeUF As RePro.MivirexComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tbGridSimples As RePro.MivirexToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvResult As RePro.MivirexGridView
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
End Class
