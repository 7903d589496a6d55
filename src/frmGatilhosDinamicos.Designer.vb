<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGatilhosDinamicos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGatilhosDinamicos))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grdvGatilhosDyn = New RePro.MivirexGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtSQL = New ScintillaNet.Scintilla()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescricao = New RePro.MivirexTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNomeGatilho = New RePro.MivirexTextBox()
        Me.tbDados = New RePro.MivirexToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.mnuTestarSQL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.grdvGatilhosDyn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.txtSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tbDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grdvGatilhosDyn)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tbDados)
        Me.SplitContainer1.Size = New System.Drawing.Size(787, 461)
        Me.SplitContainer1.SplitterDistance = 214
        Me.SplitContainer1.TabIndex = 10
        '
        'grdvGatilhosDyn
        '
        Me.grdvGatilhosDyn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdvGatilhosDyn.ConnectionString = Nothing
        Me.grdvGatilhosDyn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdvGatilhosDyn.IsBusy = False
        Me.grdvGatilhosDyn.Location = New System.Drawing.Point(0, 0)
        Me.grdvGatilhosDyn.Name = "grdvGatilhosDyn"
        Me.grdvGatilhosDyn.SelectOnReaload = True
        Me.grdvGatilhosDyn.Size = New System.Drawing.Size(787, 214)
        Me.grdvGatilhosDyn.SQL = ""
        Me.grdvGatilhosDyn.TabIndex = 0
        Me.grdvGatilhosDyn.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtSQL)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 80)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(787, 163)
        Me.Panel2.TabIndex = 23
        '
        'txtSQL
        '
        Me.txtSQL.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtSQL.Caret.CurrentLineBackgroundColor = System.Drawing.Color.LightYellow
        Me.txtSQL.Caret.HighlightCurrentLine = True
        Me.txtSQL.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtSQL.ConfigurationManager.Language = "pgsql"
        Me.txtSQL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSQL.Indentation.IndentWidth = 4
        Me.txtSQL.Indentation.ShowGuides = True
        Me.txtSQL.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtSQL.Indentation.UseTabs = False
        Me.txtSQL.IsBraceMatching = True
        Me.txtSQL.Location = New System.Drawing.Point(0, 0)
        Me.txtSQL.Margins.Margin0.Width = 30
        Me.txtSQL.Margins.Margin2.Width = 20
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.Size = New System.Drawing.Size(787, 163)
        Me.txtSQL.Styles.BraceBad.FontName = "Verdana"
        Me.txtSQL.Styles.BraceLight.FontName = "Verdana"
        Me.txtSQL.Styles.ControlChar.FontName = "Verdana"
        Me.txtSQL.Styles.Default.FontName = "Verdana"
        Me.txtSQL.Styles.IndentGuide.FontName = "Verdana"
        Me.txtSQL.Styles.LastPredefined.FontName = "Verdana"
        Me.txtSQL.Styles.LineNumber.FontName = "Verdana"
        Me.txtSQL.Styles.Max.FontName = "Verdana"
        Me.txtSQL.TabIndex = 20
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtDescricao)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtNomeGatilho)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(787, 55)
        Me.Panel1.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtDescricao.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtDescricao.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtDescricao.EnterToTab = True
        Me.txtDescricao.Location = New System.Drawing.Point(74, 27)
        Me.txtDescricao.Mascara = Nothing
        Me.txtDescricao.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtDescricao.MaxLength = 255
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(698, 20)
        Me.txtDescricao.TabIndex = 23
        Me.txtDescricao.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Nome:"
        '
        'txtNomeGatilho
        '
        Me.txtNomeGatilho.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtNomeGatilho.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtNomeGatilho.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtNomeGatilho.EnterToTab = True
        Me.txtNomeGatilho.Location = New System.Drawing.Point(74, 3)
        Me.txtNomeGatilho.Mascara = Nothing
        Me.txtNomeGatilho.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtNomeGatilho.MaxLength = 255
        Me.txtNomeGatilho.Name = "txtNomeGatilho"
        Me.txtNomeGatilho.Size = New System.Drawing.Size(223, 20)
        Me.txtNomeGatilho.TabIndex = 22
        Me.txtNomeGatilho.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'tbDados
        '
        Me.tbDados.BTPermissoes = "IN,ED,CR,CA,GR,EX,IM,BU,PR,FL,IMP,EXP,SQL"
        Me.tbDados.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton1, Me.ToolStripButton3, Me.mnuTestarSQL, Me.ToolStripSeparator1, Me.ToolStripButton6, Me.ToolStripButton7})
        Me.tbDados.Location = New System.Drawing.Point(0, 0)
        Me.tbDados.Name = "tbDados"
        Me.tbDados.Size = New System.Drawing.Size(787, 25)
        Me.tbDados.TabIndex = 21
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
        'mnuTestarSQL
        '
        Me.mnuTestarSQL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTestarSQL.Image = CType(resources.GetObject("mnuTestarSQL.Image"), System.Drawing.Image)
        Me.mnuTestarSQL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTestarSQL.Name = "mnuTestarSQL"
        Me.mnuTestarSQL.Size = New System.Drawing.Size(23, 22)
        Me.mnuTestarSQL.Tag = "SQL"
        Me.mnuTestarSQL.Text = "Testar SQL"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        Me.ToolStripSeparator1.Visible = False
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Tag = "IMP"
        Me.ToolStripButton6.Text = "Importar"
        Me.ToolStripButton6.Visible = False
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Tag = "EXP"
        Me.ToolStripButton7.Text = "Exportar"
        Me.ToolStripButton7.Visible = False
        '
        'frmGatilhosDinamicos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 461)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmGatilhosDinamicos"
        Me.Text = "Gatilhos Dinâmicos"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.grdvGatilhosDyn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.txtSQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tbDados.ResumeLayout(False)
        Me.tbDados.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grdvGatilhosDyn As RePro.MivirexGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As RePro.MivirexTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNomeGatilho As RePro.MivirexTextBox
    Friend WithEvents tbDados As RePro.MivirexToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTestarSQL As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSQL As ScintillaNet.Scintilla
End Class
