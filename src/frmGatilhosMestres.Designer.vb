<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGatilhosMestres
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGatilhosMestres))
        Me.tbDados = New RePro.MivirexToolStrip()
        Me.mnuSalvarGatilho = New System.Windows.Forms.ToolStripButton()
        Me.mnuTestarSQL = New System.Windows.Forms.ToolStripButton()
        Me.mnuTestarGatilho = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.grdvGatilhos = New System.Windows.Forms.DataGridView()
        Me.GatilhoNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GatilhoOK = New System.Windows.Forms.DataGridViewImageColumn()
        Me.GatilhoAtivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GatilhoAcao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtSQL = New ScintillaNet.Scintilla()
        Me.tbDados.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.grdvGatilhos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbDados
        '
        Me.tbDados.BTPermissoes = "GR,SQL,TST"
        Me.tbDados.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSalvarGatilho, Me.mnuTestarSQL, Me.mnuTestarGatilho})
        Me.tbDados.Location = New System.Drawing.Point(0, 0)
        Me.tbDados.Name = "tbDados"
        Me.tbDados.Size = New System.Drawing.Size(787, 25)
        Me.tbDados.TabIndex = 7
        Me.tbDados.Text = "MivirexToolStrip1"
        Me.tbDados.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'mnuSalvarGatilho
        '
        Me.mnuSalvarGatilho.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuSalvarGatilho.Image = CType(resources.GetObject("mnuSalvarGatilho.Image"), System.Drawing.Image)
        Me.mnuSalvarGatilho.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuSalvarGatilho.Name = "mnuSalvarGatilho"
        Me.mnuSalvarGatilho.Size = New System.Drawing.Size(23, 22)
        Me.mnuSalvarGatilho.Tag = "GR"
        Me.mnuSalvarGatilho.Text = "Salvar Gatilho"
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
        'mnuTestarGatilho
        '
        Me.mnuTestarGatilho.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuTestarGatilho.Image = CType(resources.GetObject("mnuTestarGatilho.Image"), System.Drawing.Image)
        Me.mnuTestarGatilho.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuTestarGatilho.Name = "mnuTestarGatilho"
        Me.mnuTestarGatilho.Size = New System.Drawing.Size(23, 22)
        Me.mnuTestarGatilho.Tag = "TST"
        Me.mnuTestarGatilho.Text = "Testar Gatilho"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtSQL)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdvGatilhos)
        Me.SplitContainer1.Size = New System.Drawing.Size(787, 436)
        Me.SplitContainer1.SplitterDistance = 164
        Me.SplitContainer1.TabIndex = 8
        '
        'grdvGatilhos
        '
        Me.grdvGatilhos.AllowUserToAddRows = False
        Me.grdvGatilhos.AllowUserToDeleteRows = False
        Me.grdvGatilhos.AllowUserToResizeColumns = False
        Me.grdvGatilhos.AllowUserToResizeRows = False
        Me.grdvGatilhos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdvGatilhos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GatilhoNome, Me.GatilhoOK, Me.GatilhoAtivo, Me.GatilhoAcao})
        Me.grdvGatilhos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdvGatilhos.Location = New System.Drawing.Point(0, 0)
        Me.grdvGatilhos.Name = "grdvGatilhos"
        Me.grdvGatilhos.Size = New System.Drawing.Size(787, 268)
        Me.grdvGatilhos.TabIndex = 4
        '
        'GatilhoNome
        '
        Me.GatilhoNome.FillWeight = 300.0!
        Me.GatilhoNome.HeaderText = "Gatilho"
        Me.GatilhoNome.Name = "GatilhoNome"
        Me.GatilhoNome.Width = 300
        '
        'GatilhoOK
        '
        Me.GatilhoOK.FillWeight = 50.0!
        Me.GatilhoOK.HeaderText = "OK"
        Me.GatilhoOK.Image = CType(resources.GetObject("GatilhoOK.Image"), System.Drawing.Image)
        Me.GatilhoOK.Name = "GatilhoOK"
        Me.GatilhoOK.Width = 50
        '
        'GatilhoAtivo
        '
        Me.GatilhoAtivo.FillWeight = 50.0!
        Me.GatilhoAtivo.HeaderText = "Tipo"
        Me.GatilhoAtivo.Name = "GatilhoAtivo"
        Me.GatilhoAtivo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GatilhoAtivo.Width = 50
        '
        'GatilhoAcao
        '
        Me.GatilhoAcao.FillWeight = 300.0!
        Me.GatilhoAcao.HeaderText = "Detalhe"
        Me.GatilhoAcao.Name = "GatilhoAcao"
        Me.GatilhoAcao.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GatilhoAcao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GatilhoAcao.Width = 300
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
        Me.txtSQL.Size = New System.Drawing.Size(787, 164)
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
        'frmGatilhosMestres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 461)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tbDados)
        Me.Name = "frmGatilhosMestres"
        Me.Text = "Gatilho Mestre"
        Me.tbDados.ResumeLayout(False)
        Me.tbDados.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.grdvGatilhos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbDados As RePro.MivirexToolStrip
    Friend WithEvents mnuSalvarGatilho As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTestarSQL As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTestarGatilho As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents grdvGatilhos As System.Windows.Forms.DataGridView
    Friend WithEvents GatilhoNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GatilhoOK As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents GatilhoAtivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GatilhoAcao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSQL As ScintillaNet.Scintilla
End Class
