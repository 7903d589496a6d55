<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasDANFEHomologar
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasDANFEHomologar))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tbDanfe = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.gpbDados = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdHomologar = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbTipo = New RePro.MivirexComboBox
        Me.txtMD5 = New RePro.MivirexTextBox
        Me.txtDescricao = New RePro.MivirexTextBox
        Me.txtModelo = New RePro.MivirexTextBox
        Me.dgvOcorrencias = New RePro.MivirexGridView
        Me.dgvResult = New RePro.MivirexGridView
        Me.StatusStrip1.SuspendLayout()
        Me.tbDanfe.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gpbDados.SuspendLayout()
        CType(Me.dgvOcorrencias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 441)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(789, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(16, 17)
        Me.lblStatus.Text = "..."
        '
        'tbDanfe
        '
        Me.tbDanfe.Dock = System.Windows.Forms.DockStyle.None
        Me.tbDanfe.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2})
        Me.tbDanfe.Location = New System.Drawing.Point(12, 234)
        Me.tbDanfe.Name = "tbDanfe"
        Me.tbDanfe.Size = New System.Drawing.Size(58, 25)
        Me.tbDanfe.TabIndex = 2
        Me.tbDanfe.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Tag = "VAL"
        Me.ToolStripButton1.Text = "Validar Lista"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Tag = "HOM"
        Me.ToolStripButton2.Text = "Homologar DANFE"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvOcorrencias)
        Me.GroupBox1.Location = New System.Drawing.Point(313, 262)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(464, 176)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ocorrências"
        '
        'gpbDados
        '
        Me.gpbDados.Controls.Add(Me.Label3)
        Me.gpbDados.Controls.Add(Me.Label17)
        Me.gpbDados.Controls.Add(Me.cmbTipo)
        Me.gpbDados.Controls.Add(Me.cmdHomologar)
        Me.gpbDados.Controls.Add(Me.Label2)
        Me.gpbDados.Controls.Add(Me.Label1)
        Me.gpbDados.Controls.Add(Me.txtMD5)
        Me.gpbDados.Controls.Add(Me.txtDescricao)
        Me.gpbDados.Controls.Add(Me.txtModelo)
        Me.gpbDados.Location = New System.Drawing.Point(12, 262)
        Me.gpbDados.Name = "gpbDados"
        Me.gpbDados.Size = New System.Drawing.Size(295, 173)
        Me.gpbDados.TabIndex = 5
        Me.gpbDados.TabStop = False
        Me.gpbDados.Text = "Dados"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Arquivo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Descrição:"
        '
        'cmdHomologar
        '
        Me.cmdHomologar.Location = New System.Drawing.Point(157, 144)
        Me.cmdHomologar.Name = "cmdHomologar"
        Me.cmdHomologar.Size = New System.Drawing.Size(132, 23)
        Me.cmdHomologar.TabIndex = 4
        Me.cmdHomologar.Text = "Homologar DANFE"
        Me.cmdHomologar.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 74)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Tipo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "MD5:"
        '
        'cmbTipo
        '
        Me.cmbTipo.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbTipo.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbTipo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.FormattingEnabled = True
        Me.cmbTipo.Location = New System.Drawing.Point(70, 71)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(115, 21)
        Me.cmbTipo.SQL = Nothing
        Me.cmbTipo.TabIndex = 2
        '
        'txtMD5
        '
        Me.txtMD5.BackColor = System.Drawing.SystemColors.Window
        Me.txtMD5.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtMD5.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtMD5.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtMD5.Enabled = False
        Me.txtMD5.EnterToTab = True
        Me.txtMD5.Location = New System.Drawing.Point(70, 98)
        Me.txtMD5.Mascara = Nothing
        Me.txtMD5.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtMD5.Name = "txtMD5"
        Me.txtMD5.Size = New System.Drawing.Size(219, 20)
        Me.txtMD5.TabIndex = 3
        Me.txtMD5.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtDescricao
        '
        Me.txtDescricao.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescricao.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtDescricao.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtDescricao.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtDescricao.EnterToTab = True
        Me.txtDescricao.Location = New System.Drawing.Point(70, 45)
        Me.txtDescricao.Mascara = Nothing
        Me.txtDescricao.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(219, 20)
        Me.txtDescricao.TabIndex = 1
        Me.txtDescricao.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtModelo
        '
        Me.txtModelo.BackColor = System.Drawing.SystemColors.Window
        Me.txtModelo.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtModelo.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtModelo.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtModelo.Enabled = False
        Me.txtModelo.EnterToTab = True
        Me.txtModelo.Location = New System.Drawing.Point(70, 19)
        Me.txtModelo.Mascara = Nothing
        Me.txtModelo.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtModelo.Name = "txtModelo"
        Me.txtModelo.Size = New System.Drawing.Size(219, 20)
        Me.txtModelo.TabIndex = 0
        Me.txtModelo.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'dgvOcorrencias
        '
        Me.dgvOcorrencias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOcorrencias.ConnectionString = Nothing
        Me.dgvOcorrencias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOcorrencias.IsBusy = False
        Me.dgvOcorrencias.Location = New System.Drawing.Point(3, 16)
        Me.dgvOcorrencias.Name = "dgvOcorrencias"
        Me.dgvOcorrencias.SelectOnReaload = True
        Me.dgvOcorrencias.Size = New System.Drawing.Size(458, 157)
        Me.dgvOcorrencias.SQL = ""
        Me.dgvOcorrencias.TabIndex = 3
        Me.dgvOcorrencias.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
        '
        'dgvResult
        '
        Me.dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResult.ConnectionString = Nothing
        Me.dgvResult.IsBusy = False
        Me.dgvResult.Location = New System.Drawing.Point(12, 12)
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.SelectOnReaload = True
        Me.dgvResult.Size = New System.Drawing.Size(765, 219)
        Me.dgvResult.SQL = ""
        Me.dgvResult.TabIndex = 1
        Me.dgvResult.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
        '
        'frmFerramentasDANFEHomologar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 463)
        Me.Controls.Add(Me.gpbDados)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgvResult)
        Me.Controls.Add(Me.tbDanfe)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmFerramentasDANFEHomologar"
        Me.Text = "Homologação de DANFE"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tbDanfe.ResumeLayout(False)
        Me.tbDanfe.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.gpbDados.ResumeLayout(False)
        Me.gpbDados.PerformLayout()
        CType(Me.dgvOcorrencias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvResult As RePro.MivirexGridView
    Friend WithEvents tbDanfe As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvOcorrencias As RePro.MivirexGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gpbDados As System.Windows.Forms.GroupBox
    Friend WithEvents cmdHomologar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As RePro.MivirexTextBox
    Friend WithEvents txtModelo As RePro.MivirexTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As RePro.MivirexComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMD5 As RePro.MivirexTextBox
End Class
