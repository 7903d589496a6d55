<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasAssinaturaArquivo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasAssinaturaArquivo))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtMensagens = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDocumento = New System.Windows.Forms.Label()
        Me.lblAssinatura = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtXML = New ScintillaNet.Scintilla()
        Me.tbPadrao = New RePro.MivirexToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        CType(Me.txtXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPadrao.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtMensagens)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblDocumento)
        Me.Panel1.Controls.Add(Me.lblAssinatura)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 348)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(789, 115)
        Me.Panel1.TabIndex = 1
        '
        'txtMensagens
        '
        Me.txtMensagens.Location = New System.Drawing.Point(80, 58)
        Me.txtMensagens.Multiline = True
        Me.txtMensagens.Name = "txtMensagens"
        Me.txtMensagens.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMensagens.Size = New System.Drawing.Size(697, 45)
        Me.txtMensagens.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Mensagem:"
        '
        'lblDocumento
        '
        Me.lblDocumento.AutoSize = True
        Me.lblDocumento.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblDocumento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocumento.Location = New System.Drawing.Point(80, 9)
        Me.lblDocumento.Name = "lblDocumento"
        Me.lblDocumento.Size = New System.Drawing.Size(21, 15)
        Me.lblDocumento.TabIndex = 0
        Me.lblDocumento.Text = "..."
        '
        'lblAssinatura
        '
        Me.lblAssinatura.AutoSize = True
        Me.lblAssinatura.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblAssinatura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAssinatura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssinatura.Location = New System.Drawing.Point(80, 35)
        Me.lblAssinatura.Name = "lblAssinatura"
        Me.lblAssinatura.Size = New System.Drawing.Size(21, 15)
        Me.lblAssinatura.TabIndex = 0
        Me.lblAssinatura.Text = "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Assinatura:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Documento:"
        '
        'txtXML
        '
        Me.txtXML.AllowDrop = True
        Me.txtXML.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtXML.Caret.HighlightCurrentLine = True
        Me.txtXML.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtXML.ConfigurationManager.Language = "xml"
        Me.txtXML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtXML.Indentation.ShowGuides = True
        Me.txtXML.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtXML.Indentation.TabWidth = 4
        Me.txtXML.Indentation.UseTabs = False
        Me.txtXML.IsBraceMatching = True
        Me.txtXML.Location = New System.Drawing.Point(0, 25)
        Me.txtXML.Margins.Margin0.Width = 30
        Me.txtXML.Margins.Margin1.IsClickable = True
        Me.txtXML.Margins.Margin2.Width = 20
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Size = New System.Drawing.Size(789, 323)
        Me.txtXML.Styles.BraceBad.FontName = "Verdana"
        Me.txtXML.Styles.BraceLight.BackColor = System.Drawing.Color.Black
        Me.txtXML.Styles.BraceLight.FontName = "Verdana"
        Me.txtXML.Styles.BraceLight.ForeColor = System.Drawing.Color.Red
        Me.txtXML.Styles.ControlChar.FontName = "Verdana"
        Me.txtXML.Styles.Default.FontName = "Verdana"
        Me.txtXML.Styles.IndentGuide.FontName = "Verdana"
        Me.txtXML.Styles.LastPredefined.FontName = "Verdana"
        Me.txtXML.Styles.LineNumber.FontName = "Verdana"
        Me.txtXML.Styles.Max.FontName = "Verdana"
        Me.txtXML.TabIndex = 7
        '
        'tbPadrao
        '
        Me.tbPadrao.BTPermissoes = "{ALL}"
        Me.tbPadrao.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.tbPadrao.Location = New System.Drawing.Point(0, 0)
        Me.tbPadrao.Name = "tbPadrao"
        Me.tbPadrao.Size = New System.Drawing.Size(789, 25)
        Me.tbPadrao.TabIndex = 0
        Me.tbPadrao.Text = "MivirexToolStrip1"
        Me.tbPadrao.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Tag = "OP"
        Me.ToolStripButton1.Text = "Abrir XML"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Tag = "IDT"
        Me.ToolStripButton2.Text = "Identar XML Para Visualização"
        '
        'frmFerramentasAssinatura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 463)
        Me.Controls.Add(Me.txtXML)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tbPadrao)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmFerramentasAssinatura"
        Me.Text = "Validar Assinatura Digital"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.txtXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPadrao.ResumeLayout(False)
        Me.tbPadrao.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPadrao As RePro.MivirexToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtXML As ScintillaNet.Scintilla
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtMensagens As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblDocumento As System.Windows.Forms.Label
    Friend WithEvents lblAssinatura As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
