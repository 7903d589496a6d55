<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MivirexSourceGridInfo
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
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MivirexSourceGrid1 = New RePro.MivirexSourceGrid()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(253, 6)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 272)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(331, 37)
        Me.Panel1.TabIndex = 8
        '
        'MivirexSourceGrid1
        '
        Me.MivirexSourceGrid1.AcceptsReturn = False
        Me.MivirexSourceGrid1.AllowDeleteRows = False
        Me.MivirexSourceGrid1.AllowInsertRows = False
        Me.MivirexSourceGrid1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.MivirexSourceGrid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MivirexSourceGrid1.ClipboardMode = CType((((SourceGrid.ClipboardMode.Copy Or SourceGrid.ClipboardMode.Cut) _
            Or SourceGrid.ClipboardMode.Paste) _
            Or SourceGrid.ClipboardMode.Delete), SourceGrid.ClipboardMode)
        Me.MivirexSourceGrid1.ConnectionString = Nothing
        Me.MivirexSourceGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MivirexSourceGrid1.EnableSort = True
        Me.MivirexSourceGrid1.EnterToTAB = False
        Me.MivirexSourceGrid1.FontCell = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MivirexSourceGrid1.FontHeader = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MivirexSourceGrid1.Location = New System.Drawing.Point(0, 0)
        Me.MivirexSourceGrid1.Name = "MivirexSourceGrid1"
        Me.MivirexSourceGrid1.OnNullValue = RePro.MivirexSourceGrid.OnNullValueEnum.NullCell
        Me.MivirexSourceGrid1.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.MivirexSourceGrid1.ReloadMethod = RePro.MivirexSourceGrid.ReloadMethodEnum.ADODB
        Me.MivirexSourceGrid1.RowBackColor = System.Drawing.Color.White
        Me.MivirexSourceGrid1.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.MivirexSourceGrid1.Size = New System.Drawing.Size(331, 272)
        Me.MivirexSourceGrid1.SQL = Nothing
        Me.MivirexSourceGrid1.TabIndex = 9
        Me.MivirexSourceGrid1.TabStop = True
        Me.MivirexSourceGrid1.ToolTipText = ""
        '
        'MivirexSourceGridInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 309)
        Me.Controls.Add(Me.MivirexSourceGrid1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MivirexSourceGridInfo"
        Me.Text = "Informações [grid.name]"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MivirexSourceGrid1 As RePro.MivirexSourceGrid
End Class
