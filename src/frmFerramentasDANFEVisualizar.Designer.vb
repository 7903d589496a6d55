<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasDANFEVisualizar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasDANFEVisualizar))
        Me.tbDanfeViewer = New System.Windows.Forms.ToolStrip()
        Me.btOpenXML = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblFileName = New System.Windows.Forms.ToolStripLabel()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.opFile = New System.Windows.Forms.OpenFileDialog()
        Me.tbDanfeViewer.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbDanfeViewer
        '
        Me.tbDanfeViewer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btOpenXML, Me.ToolStripSeparator1, Me.lblFileName})
        Me.tbDanfeViewer.Location = New System.Drawing.Point(0, 0)
        Me.tbDanfeViewer.Name = "tbDanfeViewer"
        Me.tbDanfeViewer.Size = New System.Drawing.Size(794, 25)
        Me.tbDanfeViewer.TabIndex = 2
        Me.tbDanfeViewer.Text = "ToolStrip1"
        '
        'btOpenXML
        '
        Me.btOpenXML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOpenXML.Image = CType(resources.GetObject("btOpenXML.Image"), System.Drawing.Image)
        Me.btOpenXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOpenXML.Name = "btOpenXML"
        Me.btOpenXML.Size = New System.Drawing.Size(23, 22)
        Me.btOpenXML.Tag = "OPEN"
        Me.btOpenXML.Text = "Abrir Protocolo de Autorização"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'lblFileName
        '
        Me.lblFileName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(16, 22)
        Me.lblFileName.Text = "..."
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 25)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.SelectionFormula = ""
        Me.CrystalReportViewer1.ShowGroupTreeButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(794, 476)
        Me.CrystalReportViewer1.TabIndex = 3
        Me.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        Me.CrystalReportViewer1.ViewTimeSelectionFormula = ""
        '
        'opFile
        '
        Me.opFile.FileName = "OpenFileDialog1"
        '
        'frmFerramentasDANFEVisualizar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 501)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Controls.Add(Me.tbDanfeViewer)
        Me.Name = "frmFerramentasDANFEVisualizar"
        Me.Text = "frmDanfeViewer"
        Me.tbDanfeViewer.ResumeLayout(False)
        Me.tbDanfeViewer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbDanfeViewer As System.Windows.Forms.ToolStrip
    Friend WithEvents btOpenXML As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblFileName As System.Windows.Forms.ToolStripLabel
    Friend WithEvents opFile As System.Windows.Forms.OpenFileDialog
    Private WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
