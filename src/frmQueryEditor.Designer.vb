<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQueryEditor))
        Me.stbRecordSet = New System.Windows.Forms.StatusStrip
        Me.stbRecordText = New System.Windows.Forms.ToolStripStatusLabel
        Me.MivirexSplitContainer1 = New RePro.MivirexSplitContainer
        Me.MivirexSplitContainer2 = New RePro.MivirexSplitContainer
        Me.dgvTables = New RePro.MivirexGridView
        Me.txtSQL = New ScintillaNet.Scintilla
        Me.tabQuery = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dgvResultado = New RePro.MivirexGridView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtMensagem = New System.Windows.Forms.TextBox
        Me.tbSQL = New RePro.MivirexToolStrip
        Me.btShowLF = New System.Windows.Forms.ToolStripButton
        Me.btShowSpaces = New System.Windows.Forms.ToolStripButton
        Me.stbRecordSet.SuspendLayout()
        Me.MivirexSplitContainer1.Panel1.SuspendLayout()
        Me.MivirexSplitContainer1.Panel2.SuspendLayout()
        Me.MivirexSplitContainer1.SuspendLayout()
        Me.MivirexSplitContainer2.Panel1.SuspendLayout()
        Me.MivirexSplitContainer2.Panel2.SuspendLayout()
        Me.MivirexSplitContainer2.SuspendLayout()
        CType(Me.dgvTables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabQuery.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvResultado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.tbSQL.SuspendLayout()
        Me.SuspendLayout()
        '
        'stbRecordSet
        '
        Me.stbRecordSet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stbRecordText})
        Me.stbRecordSet.Location = New System.Drawing.Point(0, 443)
        Me.stbRecordSet.Name = "stbRecordSet"
        Me.stbRecordSet.Size = New System.Drawing.Size(895, 22)
        Me.stbRecordSet.TabIndex = 2
        Me.stbRecordSet.Text = "StatusStrip1"
        '
        'stbRecordText
        '
        Me.stbRecordText.Name = "stbRecordText"
        Me.stbRecordText.Size = New System.Drawing.Size(16, 17)
        Me.stbRecordText.Text = "..."
        '
        'MivirexSplitContainer1
        '
        Me.MivirexSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MivirexSplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.MivirexSplitContainer1.Name = "MivirexSplitContainer1"
        Me.MivirexSplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MivirexSplitContainer1.Panel1
        '
        Me.MivirexSplitContainer1.Panel1.Controls.Add(Me.MivirexSplitContainer2)
        '
        'MivirexSplitContainer1.Panel2
        '
        Me.MivirexSplitContainer1.Panel2.Controls.Add(Me.tabQuery)
        Me.MivirexSplitContainer1.Size = New System.Drawing.Size(895, 418)
        Me.MivirexSplitContainer1.SplitterDistance = 209
        Me.MivirexSplitContainer1.TabIndex = 7
        '
        'MivirexSplitContainer2
        '
        Me.MivirexSplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MivirexSplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.MivirexSplitContainer2.Name = "MivirexSplitContainer2"
        '
        'MivirexSplitContainer2.Panel1
        '
        Me.MivirexSplitContainer2.Panel1.Controls.Add(Me.dgvTables)
        '
        'MivirexSplitContainer2.Panel2
        '
        Me.MivirexSplitContainer2.Panel2.Controls.Add(Me.txtSQL)
        Me.MivirexSplitContainer2.Size = New System.Drawing.Size(895, 209)
        Me.MivirexSplitContainer2.SplitterDistance = 228
        Me.MivirexSplitContainer2.TabIndex = 4
        '
        'dgvTables
        '
        Me.dgvTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTables.ConnectionString = Nothing
        Me.dgvTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTables.IsBusy = False
        Me.dgvTables.Location = New System.Drawing.Point(0, 0)
        Me.dgvTables.Name = "dgvTables"
        Me.dgvTables.SelectOnReaload = True
        Me.dgvTables.Size = New System.Drawing.Size(228, 209)
        Me.dgvTables.SQL = ""
        Me.dgvTables.TabIndex = 1
        Me.dgvTables.TabStop = False
        Me.dgvTables.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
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
        Me.txtSQL.Size = New System.Drawing.Size(663, 209)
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
        'tabQuery
        '
        Me.tabQuery.Controls.Add(Me.TabPage1)
        Me.tabQuery.Controls.Add(Me.TabPage2)
        Me.tabQuery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabQuery.Location = New System.Drawing.Point(0, 0)
        Me.tabQuery.Name = "tabQuery"
        Me.tabQuery.SelectedIndex = 0
        Me.tabQuery.Size = New System.Drawing.Size(895, 205)
        Me.tabQuery.TabIndex = 4
        Me.tabQuery.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.CausesValidation = False
        Me.TabPage1.Controls.Add(Me.dgvResultado)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(887, 179)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Resultado"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvResultado
        '
        Me.dgvResultado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResultado.ConnectionString = Nothing
        Me.dgvResultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResultado.IsBusy = False
        Me.dgvResultado.Location = New System.Drawing.Point(3, 3)
        Me.dgvResultado.Name = "dgvResultado"
        Me.dgvResultado.SelectOnReaload = True
        Me.dgvResultado.Size = New System.Drawing.Size(881, 173)
        Me.dgvResultado.SQL = ""
        Me.dgvResultado.TabIndex = 0
        Me.dgvResultado.TabStop = False
        Me.dgvResultado.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
        '
        'TabPage2
        '
        Me.TabPage2.CausesValidation = False
        Me.TabPage2.Controls.Add(Me.txtMensagem)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(887, 179)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Mensagens"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtMensagem
        '
        Me.txtMensagem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMensagem.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMensagem.Location = New System.Drawing.Point(3, 3)
        Me.txtMensagem.Multiline = True
        Me.txtMensagem.Name = "txtMensagem"
        Me.txtMensagem.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMensagem.Size = New System.Drawing.Size(881, 173)
        Me.txtMensagem.TabIndex = 0
        Me.txtMensagem.TabStop = False
        Me.txtMensagem.WordWrap = False
        '
        'tbSQL
        '
        Me.tbSQL.BTPermissoes = "{ALL}"
        Me.tbSQL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btShowLF, Me.btShowSpaces})
        Me.tbSQL.Location = New System.Drawing.Point(0, 0)
        Me.tbSQL.Name = "tbSQL"
        Me.tbSQL.Size = New System.Drawing.Size(895, 25)
        Me.tbSQL.TabIndex = 6
        Me.tbSQL.Text = "MivirexToolStrip1"
        Me.tbSQL.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'btShowLF
        '
        Me.btShowLF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btShowLF.Image = CType(resources.GetObject("btShowLF.Image"), System.Drawing.Image)
        Me.btShowLF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btShowLF.Name = "btShowLF"
        Me.btShowLF.Size = New System.Drawing.Size(23, 22)
        Me.btShowLF.Tag = "SLF"
        Me.btShowLF.Text = "Mostrar Quebas de Linha"
        '
        'btShowSpaces
        '
        Me.btShowSpaces.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btShowSpaces.Image = CType(resources.GetObject("btShowSpaces.Image"), System.Drawing.Image)
        Me.btShowSpaces.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btShowSpaces.Name = "btShowSpaces"
        Me.btShowSpaces.Size = New System.Drawing.Size(23, 22)
        Me.btShowSpaces.Tag = "SWS"
        Me.btShowSpaces.Text = "Mostrar Espaços em Branco"
        '
        'frmManutencaoBaseDados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(895, 465)
        Me.Controls.Add(Me.MivirexSplitContainer1)
        Me.Controls.Add(Me.tbSQL)
        Me.Controls.Add(Me.stbRecordSet)
        Me.Name = "frmManutencaoBaseDados"
        Me.Text = "Manutenção da Base de Dados"
        Me.stbRecordSet.ResumeLayout(False)
        Me.stbRecordSet.PerformLayout()
        Me.MivirexSplitContainer1.Panel1.ResumeLayout(False)
        Me.MivirexSplitContainer1.Panel2.ResumeLayout(False)
        Me.MivirexSplitContainer1.ResumeLayout(False)
        Me.MivirexSplitContainer2.Panel1.ResumeLayout(False)
        Me.MivirexSplitContainer2.Panel2.ResumeLayout(False)
        Me.MivirexSplitContainer2.ResumeLayout(False)
        CType(Me.dgvTables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabQuery.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvResultado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tbSQL.ResumeLayout(False)
        Me.tbSQL.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabQuery As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvResultado As RePro.MivirexGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtMensagem As System.Windows.Forms.TextBox
    Friend WithEvents stbRecordSet As System.Windows.Forms.StatusStrip
    Friend WithEvents stbRecordText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tbSQL As RePro.MivirexToolStrip
    Friend WithEvents btShowLF As System.Windows.Forms.ToolStripButton
    Friend WithEvents btShowSpaces As System.Windows.Forms.ToolStripButton
    Friend WithEvents MivirexSplitContainer1 As RePro.MivirexSplitContainer
    Friend WithEvents MivirexSplitContainer2 As RePro.MivirexSplitContainer
    Friend WithEvents dgvTables As RePro.MivirexGridView
    Friend WithEvents txtSQL As ScintillaNet.Scintilla
End Class
