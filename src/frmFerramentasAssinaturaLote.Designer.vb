<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasAssinaturaLote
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.stBar = New System.Windows.Forms.ToolStripProgressBar
        Me.dgvArquivos = New RePro.MivirexGridView
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvArquivos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar, Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(779, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'stBar
        '
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(100, 16)
        '
        'dgvArquivos
        '
        Me.dgvArquivos.AllowDrop = True
        Me.dgvArquivos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArquivos.ConnectionString = Nothing
        Me.dgvArquivos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvArquivos.IsBusy = False
        Me.dgvArquivos.Location = New System.Drawing.Point(0, 0)
        Me.dgvArquivos.Name = "dgvArquivos"
        Me.dgvArquivos.SelectOnReaload = True
        Me.dgvArquivos.Size = New System.Drawing.Size(779, 431)
        Me.dgvArquivos.SQL = ""
        Me.dgvArquivos.TabIndex = 2
        Me.dgvArquivos.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(16, 17)
        Me.lblStatus.Text = "..."
        '
        'frmFerramentasAssinaturaLote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 453)
        Me.Controls.Add(Me.dgvArquivos)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "frmFerramentasAssinaturaLote"
        Me.Text = "Validação de Assinatura em Lote"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvArquivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents stBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents dgvArquivos As RePro.MivirexGridView
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
End Class
