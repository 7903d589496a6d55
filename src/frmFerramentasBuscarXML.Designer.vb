<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasBuscarXML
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasBuscarXML))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkSensitive = New System.Windows.Forms.CheckBox()
        Me.cmbTipoXML = New RePro.MivirexComboBox()
        Me.cmbSearchCase = New RePro.MivirexComboBox()
        Me.cmbTemplate = New RePro.MivirexComboBox()
        Me.cmbTemplateItens = New RePro.MivirexComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdPastaProtocolos = New System.Windows.Forms.Button()
        Me.txtXPath = New RePro.MivirexTextBox()
        Me.txtPastaProtocolos = New RePro.MivirexTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtValor = New RePro.MivirexTextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbAcao = New RePro.MivirexComboBox()
        Me.dgvXMLs = New RePro.MivirexGridView()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvXMLs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 441)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(789, 22)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(19, 17)
        Me.lblStatus.Text = "..."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkSensitive)
        Me.Panel1.Controls.Add(Me.cmbTipoXML)
        Me.Panel1.Controls.Add(Me.cmbSearchCase)
        Me.Panel1.Controls.Add(Me.cmbTemplate)
        Me.Panel1.Controls.Add(Me.cmbTemplateItens)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.cmdPastaProtocolos)
        Me.Panel1.Controls.Add(Me.txtXPath)
        Me.Panel1.Controls.Add(Me.txtPastaProtocolos)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtValor)
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdBuscar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(789, 151)
        Me.Panel1.TabIndex = 0
        '
        'chkSensitive
        '
        Me.chkSensitive.AutoSize = True
        Me.chkSensitive.Location = New System.Drawing.Point(595, 121)
        Me.chkSensitive.Name = "chkSensitive"
        Me.chkSensitive.Size = New System.Drawing.Size(69, 17)
        Me.chkSensitive.TabIndex = 25
        Me.chkSensitive.Text = "Sensitive"
        Me.chkSensitive.UseVisualStyleBackColor = True
        '
        'cmbTipoXML
        '
        Me.cmbTipoXML.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbTipoXML.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbTipoXML.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbTipoXML.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoXML.FormattingEnabled = True
        Me.cmbTipoXML.Location = New System.Drawing.Point(74, 38)
        Me.cmbTipoXML.Name = "cmbTipoXML"
        Me.cmbTipoXML.Size = New System.Drawing.Size(322, 21)
        Me.cmbTipoXML.SQL = Nothing
        Me.cmbTipoXML.TabIndex = 1
        '
        'cmbSearchCase
        '
        Me.cmbSearchCase.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbSearchCase.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbSearchCase.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbSearchCase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchCase.FormattingEnabled = True
        Me.cmbSearchCase.Location = New System.Drawing.Point(74, 119)
        Me.cmbSearchCase.Name = "cmbSearchCase"
        Me.cmbSearchCase.Size = New System.Drawing.Size(151, 21)
        Me.cmbSearchCase.SQL = Nothing
        Me.cmbSearchCase.TabIndex = 5
        '
        'cmbTemplate
        '
        Me.cmbTemplate.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbTemplate.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbTemplate.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate.FormattingEnabled = True
        Me.cmbTemplate.Location = New System.Drawing.Point(74, 65)
        Me.cmbTemplate.Name = "cmbTemplate"
        Me.cmbTemplate.Size = New System.Drawing.Size(151, 21)
        Me.cmbTemplate.SQL = Nothing
        Me.cmbTemplate.TabIndex = 2
        '
        'cmbTemplateItens
        '
        Me.cmbTemplateItens.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbTemplateItens.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbTemplateItens.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbTemplateItens.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplateItens.FormattingEnabled = True
        Me.cmbTemplateItens.Location = New System.Drawing.Point(74, 92)
        Me.cmbTemplateItens.Name = "cmbTemplateItens"
        Me.cmbTemplateItens.Size = New System.Drawing.Size(322, 21)
        Me.cmbTemplateItens.SQL = Nothing
        Me.cmbTemplateItens.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 13)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "Protocolos:"
        '
        'cmdPastaProtocolos
        '
        Me.cmdPastaProtocolos.FlatAppearance.BorderSize = 2
        Me.cmdPastaProtocolos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPastaProtocolos.Image = CType(resources.GetObject("cmdPastaProtocolos.Image"), System.Drawing.Image)
        Me.cmdPastaProtocolos.Location = New System.Drawing.Point(402, 12)
        Me.cmdPastaProtocolos.Name = "cmdPastaProtocolos"
        Me.cmdPastaProtocolos.Size = New System.Drawing.Size(35, 20)
        Me.cmdPastaProtocolos.TabIndex = 23
        Me.cmdPastaProtocolos.UseVisualStyleBackColor = True
        '
        'txtXPath
        '
        Me.txtXPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtXPath.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtXPath.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtXPath.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtXPath.EnterToTab = True
        Me.txtXPath.Location = New System.Drawing.Point(402, 94)
        Me.txtXPath.Mascara = Nothing
        Me.txtXPath.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtXPath.Name = "txtXPath"
        Me.txtXPath.Size = New System.Drawing.Size(272, 20)
        Me.txtXPath.TabIndex = 4
        Me.txtXPath.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtPastaProtocolos
        '
        Me.txtPastaProtocolos.BackColor = System.Drawing.SystemColors.Window
        Me.txtPastaProtocolos.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtPastaProtocolos.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtPastaProtocolos.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtPastaProtocolos.EnterToTab = True
        Me.txtPastaProtocolos.Location = New System.Drawing.Point(74, 12)
        Me.txtPastaProtocolos.Mascara = Nothing
        Me.txtPastaProtocolos.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtPastaProtocolos.Name = "txtPastaProtocolos"
        Me.txtPastaProtocolos.Size = New System.Drawing.Size(322, 20)
        Me.txtPastaProtocolos.TabIndex = 0
        Me.txtPastaProtocolos.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Tipo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Template:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Valor:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Campo:"
        '
        'txtValor
        '
        Me.txtValor.BackColor = System.Drawing.SystemColors.Window
        Me.txtValor.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtValor.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtValor.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtValor.EnterToTab = True
        Me.txtValor.Location = New System.Drawing.Point(231, 119)
        Me.txtValor.Mascara = Nothing
        Me.txtValor.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtValor.MaxLength = 255
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(358, 20)
        Me.txtValor.TabIndex = 6
        Me.txtValor.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(731, 118)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(55, 20)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Text = "Cancela"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Location = New System.Drawing.Point(670, 118)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(55, 20)
        Me.cmdBuscar.TabIndex = 7
        Me.cmdBuscar.Text = "Buscar"
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmbAcao)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 406)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(789, 35)
        Me.Panel2.TabIndex = 20
        '
        'cmbAcao
        '
        Me.cmbAcao.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbAcao.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbAcao.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbAcao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAcao.FormattingEnabled = True
        Me.cmbAcao.Location = New System.Drawing.Point(11, 6)
        Me.cmbAcao.Name = "cmbAcao"
        Me.cmbAcao.Size = New System.Drawing.Size(283, 21)
        Me.cmbAcao.SQL = Nothing
        Me.cmbAcao.TabIndex = 1
        '
        'dgvXMLs
        '
        Me.dgvXMLs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvXMLs.ConnectionString = Nothing
        Me.dgvXMLs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvXMLs.IsBusy = False
        Me.dgvXMLs.Location = New System.Drawing.Point(0, 151)
        Me.dgvXMLs.Name = "dgvXMLs"
        Me.dgvXMLs.SelectOnReaload = True
        Me.dgvXMLs.Size = New System.Drawing.Size(789, 255)
        Me.dgvXMLs.SQL = ""
        Me.dgvXMLs.TabIndex = 21
        '
        'frmFerramentasBuscarXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 463)
        Me.Controls.Add(Me.dgvXMLs)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "frmFerramentasBuscarXML"
        Me.Text = "Buscar XML"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvXMLs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmdPastaProtocolos As System.Windows.Forms.Button
    Friend WithEvents txtPastaProtocolos As RePro.MivirexTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtValor As RePro.MivirexTextBox
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvXMLs As RePro.MivirexGridView
    Friend WithEvents cmbTemplateItens As RePro.MivirexComboBox
    Friend WithEvents cmbTemplate As RePro.MivirexComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoXML As RePro.MivirexComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtXPath As RePro.MivirexTextBox
    Friend WithEvents cmbSearchCase As RePro.MivirexComboBox
    Friend WithEvents cmbAcao As RePro.MivirexComboBox
    Friend WithEvents chkSensitive As System.Windows.Forms.CheckBox

    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
