<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasANSIToUTF8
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasANSIToUTF8))
        Me.MivirexSplitContainer1 = New RePro.MivirexSplitContainer()
        Me.txtXMLOrigem = New ScintillaNet.Scintilla()
        Me.tbArquivoOrigem = New RePro.MivirexToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.txtXMLDestino = New ScintillaNet.Scintilla()
        Me.tbArquivoDestino = New RePro.MivirexToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.MivirexSplitContainer1.Panel1.SuspendLayout()
        Me.MivirexSplitContainer1.Panel2.SuspendLayout()
        Me.MivirexSplitContainer1.SuspendLayout()
        CType(Me.txtXMLOrigem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbArquivoOrigem.SuspendLayout()
        CType(Me.txtXMLDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbArquivoDestino.SuspendLayout()
        Me.SuspendLayout()
        '
        'MivirexSplitContainer1
        '
        Me.MivirexSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MivirexSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.MivirexSplitContainer1.Name = "MivirexSplitContainer1"
        '
        'MivirexSplitContainer1.Panel1
        '
        Me.MivirexSplitContainer1.Panel1.Controls.Add(Me.txtXMLOrigem)
        Me.MivirexSplitContainer1.Panel1.Controls.Add(Me.tbArquivoOrigem)
        '
        'MivirexSplitContainer1.Panel2
        '
        Me.MivirexSplitContainer1.Panel2.Controls.Add(Me.txtXMLDestino)
        Me.MivirexSplitContainer1.Panel2.Controls.Add(Me.tbArquivoDestino)
        Me.MivirexSplitContainer1.Size = New System.Drawing.Size(779, 453)
        Me.MivirexSplitContainer1.SplitterDistance = 374
        Me.MivirexSplitContainer1.TabIndex = 0
        '
        'txtXMLOrigem
        '
        Me.txtXMLOrigem.AllowDrop = True
        Me.txtXMLOrigem.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtXMLOrigem.Caret.HighlightCurrentLine = True
        Me.txtXMLOrigem.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtXMLOrigem.ConfigurationManager.Language = "xml"
        Me.txtXMLOrigem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtXMLOrigem.Indentation.ShowGuides = True
        Me.txtXMLOrigem.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtXMLOrigem.Indentation.TabWidth = 4
        Me.txtXMLOrigem.Indentation.UseTabs = False
        Me.txtXMLOrigem.IsBraceMatching = True
        Me.txtXMLOrigem.Location = New System.Drawing.Point(0, 25)
        Me.txtXMLOrigem.Margins.Margin0.Width = 30
        Me.txtXMLOrigem.Margins.Margin1.IsClickable = True
        Me.txtXMLOrigem.Margins.Margin2.Width = 20
        Me.txtXMLOrigem.Name = "txtXMLOrigem"
        Me.txtXMLOrigem.Size = New System.Drawing.Size(374, 428)
        Me.txtXMLOrigem.Styles.BraceBad.FontName = "Verdana"
        Me.txtXMLOrigem.Styles.BraceLight.BackColor = System.Drawing.Color.Black
        Me.txtXMLOrigem.Styles.BraceLight.FontName = "Verdana"
        Me.txtXMLOrigem.Styles.BraceLight.ForeColor = System.Drawing.Color.Red
        Me.txtXMLOrigem.Styles.ControlChar.FontName = "Verdana"
        Me.txtXMLOrigem.Styles.Default.FontName = "Verdana"
        Me.txtXMLOrigem.Styles.IndentGuide.FontName = "Verdana"
        Me.txtXMLOrigem.Styles.LastPredefined.FontName = "Verdana"
        Me.txtXMLOrigem.Styles.LineNumber.FontName = "Verdana"
        Me.txtXMLOrigem.Styles.Max.FontName = "Verdana"
        Me.txtXMLOrigem.TabIndex = 8
        '
        'tbArquivoOrigem
        '
        Me.tbArquivoOrigem.BTPermissoes = "{ALL}"
        Me.tbArquivoOrigem.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3})
        Me.tbArquivoOrigem.Location = New System.Drawing.Point(0, 0)
        Me.tbArquivoOrigem.Name = "tbArquivoOrigem"
        Me.tbArquivoOrigem.Size = New System.Drawing.Size(374, 25)
        Me.tbArquivoOrigem.TabIndex = 0
        Me.tbArquivoOrigem.Text = "MivirexToolStrip1"
        Me.tbArquivoOrigem.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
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
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Tag = "CNV"
        Me.ToolStripButton3.Text = "Converter"
        '
        'txtXMLDestino
        '
        Me.txtXMLDestino.AllowDrop = True
        Me.txtXMLDestino.Caret.CurrentLineBackgroundAlpha = 25
        Me.txtXMLDestino.Caret.HighlightCurrentLine = True
        Me.txtXMLDestino.ConfigurationManager.CustomLocation = "ScintillaNET.xml"
        Me.txtXMLDestino.ConfigurationManager.Language = "xml"
        Me.txtXMLDestino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtXMLDestino.Indentation.ShowGuides = True
        Me.txtXMLDestino.Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
        Me.txtXMLDestino.Indentation.TabWidth = 4
        Me.txtXMLDestino.Indentation.UseTabs = False
        Me.txtXMLDestino.IsBraceMatching = True
        Me.txtXMLDestino.Location = New System.Drawing.Point(0, 25)
        Me.txtXMLDestino.Margins.Margin0.Width = 30
        Me.txtXMLDestino.Margins.Margin1.IsClickable = True
        Me.txtXMLDestino.Margins.Margin2.Width = 20
        Me.txtXMLDestino.Name = "txtXMLDestino"
        Me.txtXMLDestino.Size = New System.Drawing.Size(401, 428)
        Me.txtXMLDestino.Styles.BraceBad.FontName = "Verdana"
        Me.txtXMLDestino.Styles.BraceLight.BackColor = System.Drawing.Color.Black
        Me.txtXMLDestino.Styles.BraceLight.FontName = "Verdana"
        Me.txtXMLDestino.Styles.BraceLight.ForeColor = System.Drawing.Color.Red
        Me.txtXMLDestino.Styles.ControlChar.FontName = "Verdana"
        Me.txtXMLDestino.Styles.Default.FontName = "Verdana"
        Me.txtXMLDestino.Styles.IndentGuide.FontName = "Verdana"
        Me.txtXMLDestino.Styles.LastPredefined.FontName = "Verdana"
        Me.txtXMLDestino.Styles.LineNumber.FontName = "Verdana"
        Me.txtXMLDestino.Styles.Max.FontName = "Verdana"
        Me.txtXMLDestino.TabIndex = 9
        '
        'tbArquivoDestino
        '
        Me.tbArquivoDestino.BTPermissoes = "{ALL}"
        Me.tbArquivoDestino.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2})
        Me.tbArquivoDestino.Location = New System.Drawing.Point(0, 0)
        Me.tbArquivoDestino.Name = "tbArquivoDestino"
        Me.tbArquivoDestino.Size = New System.Drawing.Size(401, 25)
        Me.tbArquivoDestino.TabIndex = 1
        Me.tbArquivoDestino.Text = "MivirexToolStrip2"
        Me.tbArquivoDestino.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Tag = "GR"
        Me.ToolStripButton2.Text = "Gravar XML"
        '
        'frmFerramentasANSIToUTF8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 453)
        Me.Controls.Add(Me.MivirexSplitContainer1)
        Me.Name = "frmFerramentasANSIToUTF8"
        Me.Text = "ANSI to UTF-8"
        Me.MivirexSplitContainer1.Panel1.ResumeLayout(False)
        Me.MivirexSplitContainer1.Panel1.PerformLayout()
        Me.MivirexSplitContainer1.Panel2.ResumeLayout(False)
        Me.MivirexSplitContainer1.Panel2.PerformLayout()
        Me.MivirexSplitContainer1.ResumeLayout(False)
        CType(Me.txtXMLOrigem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbArquivoOrigem.ResumeLayout(False)
        Me.tbArquivoOrigem.PerformLayout()
        CType(Me.txtXMLDestino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbArquivoDestino.ResumeLayout(False)
        Me.tbArquivoDestino.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MivirexSplitContainer1 As RePro.MivirexSplitContainer
    Friend WithEvents txtXMLOrigem As ScintillaNet.Scintilla
    Friend WithEvents tbArquivoOrigem As RePro.MivirexToolStrip
    Friend WithEvents txtXMLDestino As ScintillaNet.Scintilla
    Friend WithEvents tbArquivoDestino As RePro.MivirexToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
End Class
