<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitulo = New System.Windows.Forms.Label
        Me.lblChaveSerial = New System.Windows.Forms.Label
        Me.lblRegistrado = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.Location = New System.Drawing.Point(12, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(376, 40)
        Me.lblTitulo.Text = "RePro"
        '
        'lblChaveSerial
        '
        Me.lblChaveSerial.Location = New System.Drawing.Point(12, 80)
        Me.lblChaveSerial.Name = "lblChaveSerial"
        Me.lblChaveSerial.Size = New System.Drawing.Size(376, 20)
        '
        'lblRegistrado
        '
        Me.lblRegistrado.Location = New System.Drawing.Point(12, 105)
        Me.lblRegistrado.Name = "lblRegistrado"
        Me.lblRegistrado.Size = New System.Drawing.Size(376, 20)
        '
        'frmSplash
        '
        Me.ClientSize = New System.Drawing.Size(400, 140)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.lblChaveSerial)
        Me.Controls.Add(Me.lblRegistrado)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RePro"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblChaveSerial As System.Windows.Forms.Label
    Friend WithEvents lblRegistrado As System.Windows.Forms.Label

End Class
