<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXMLViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXMLViewer))
        Me.tbXML = New RePro.MivirexToolStrip()
        Me.btImportar = New System.Windows.Forms.ToolStripButton()
        Me.btGravar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btIdentar = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtXML = New ScintillaNet.Scintilla()
        Me.tbXML.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.txtXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbXML
        '
        Me.tbXML.BTPermissoes = "IMP,GR,IDT"
        Me.tbXML.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btImportar, Me.btGravar, Me.ToolStripSeparator1, Me.btIdentar})
        Me.tbXML.Location = New System.Drawing.Point(0, 0)
        Me.tbXML.Name = "tbXML"
        Me.tbXML.Size = New System.Drawing.Size(789, 25)
        Me.tbXML.TabIndex = 5
        Me.tbXML.Text = "MivirexToolStrip1"
        Me.tbXML.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'btImportar
        '
        Me.btImportar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btImportar.Image = CType(resources.GetObject("btImportar.Image"), System.Drawing.Image)
        Me.btImportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImportar.Name = "btImportar"
        Me.btImportar.Size = New System.Drawing.Size(23, 22)
        Me.btImportar.Tag = "IMP"
        Me.btImportar.Text = "Importar XML"
        '
        'btGravar
        '
        Me.btGravar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGravar.Image = CType(resources.GetObject("btGravar.Image"), System.Drawing.Image)
        Me.btGravar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGravar.Name = "btGravar"
        Me.btGravar.Size = New System.Drawing.Size(23, 22)
        Me.btGravar.Tag = "GR"
        Me.btGravar.Text = "Gravar "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btIdentar
        '
        Me.btIdentar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btIdentar.Image = CType(resources.GetObject("btIdentar.Image"), System.Drawing.Image)
        Me.btIdentar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btIdentar.Name = "btIdentar"
        Me.btIdentar.Size = New System.Drawing.Size(23, 22)
        Me.btIdentar.Tag = "IDT"
        Me.btIdentar.Text = "Identar XML"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 441)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(789, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(19, 17)
        Me.lblStatus.Text = "..."
        '
        'txtXML
        '
        Me.txtXML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtXML.Location = New System.Drawing.Point(0, 25)
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Size = New System.Drawing.Size(789, 416)
        Me.txtXML.Styles.BraceBad.FontName = "Verdana"
        Me.txtXML.Styles.BraceLight.FontName = "Verdana"
        Me.txtXML.Styles.ControlChar.FontName = "Verdana"
        Me.txtXML.Styles.Default.FontName = "Verdana"
        Me.txtXML.Styles.IndentGuide.FontName = "Verdana"
        Me.txtXML.Styles.LastPredefined.FontName = "Verdana"
        Me.txtXML.Styles.LineNumber.FontName = "Verdana"
        Me.txtXML.Styles.Max.FontName = "Verdana"
        Me.txtXML.TabIndex = 8
        '
        'frmXMLViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 463)
        Me.Controls.Add(Me.txtXML)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tbXML)
        Me.Name = "frmXMLViewer"
        Me.Text = "XML Viewer"
        Me.tbXML.ResumeLayout(False)
        Me.tbXML.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.txtXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbXML As RePro.MivirexToolStrip
    Friend WithEvents btImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btGravar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btIdentar As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtXML As ScintillaNet.Scintilla
End Class
