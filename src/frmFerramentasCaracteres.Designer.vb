<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasCaracteres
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFerramentasCaracteres))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gpbItem = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCharDest = New RePro.MivirexTextBox()
        Me.txtCharOrig = New RePro.MivirexTextBox()
        Me.tbPadrao = New RePro.MivirexToolStrip()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.dgvResult = New RePro.MivirexGridView()
        Me.Panel1.SuspendLayout()
        Me.gpbItem.SuspendLayout()
        Me.tbPadrao.SuspendLayout()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gpbItem)
        Me.Panel1.Controls.Add(Me.tbPadrao)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 353)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(283, 100)
        Me.Panel1.TabIndex = 1
        '
        'gpbItem
        '
        Me.gpbItem.Controls.Add(Me.Label2)
        Me.gpbItem.Controls.Add(Me.Label1)
        Me.gpbItem.Controls.Add(Me.txtCharDest)
        Me.gpbItem.Controls.Add(Me.txtCharOrig)
        Me.gpbItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gpbItem.Location = New System.Drawing.Point(0, 25)
        Me.gpbItem.Name = "gpbItem"
        Me.gpbItem.Size = New System.Drawing.Size(283, 75)
        Me.gpbItem.TabIndex = 1
        Me.gpbItem.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Substituir:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Caractere:"
        '
        'txtCharDest
        '
        Me.txtCharDest.BackColor = System.Drawing.SystemColors.Window
        Me.txtCharDest.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtCharDest.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtCharDest.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtCharDest.EnterToTab = True
        Me.txtCharDest.Location = New System.Drawing.Point(74, 45)
        Me.txtCharDest.Mascara = Nothing
        Me.txtCharDest.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtCharDest.MaxLength = 255
        Me.txtCharDest.Name = "txtCharDest"
        Me.txtCharDest.Size = New System.Drawing.Size(108, 20)
        Me.txtCharDest.TabIndex = 1
        Me.txtCharDest.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'txtCharOrig
        '
        Me.txtCharOrig.BackColor = System.Drawing.SystemColors.Window
        Me.txtCharOrig.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtCharOrig.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtCharOrig.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtCharOrig.EnterToTab = True
        Me.txtCharOrig.Location = New System.Drawing.Point(74, 19)
        Me.txtCharOrig.Mascara = Nothing
        Me.txtCharOrig.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtCharOrig.MaxLength = 1
        Me.txtCharOrig.Name = "txtCharOrig"
        Me.txtCharOrig.Size = New System.Drawing.Size(39, 20)
        Me.txtCharOrig.TabIndex = 0
        Me.txtCharOrig.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        '
        'tbPadrao
        '
        Me.tbPadrao.BTPermissoes = "IN,ED,CR,CA,GR,EX,IM,BU,PR,FL,IMP,EXP"
        Me.tbPadrao.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton10, Me.ToolStripButton1, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton14})
        Me.tbPadrao.Location = New System.Drawing.Point(0, 0)
        Me.tbPadrao.Name = "tbPadrao"
        Me.tbPadrao.Size = New System.Drawing.Size(283, 25)
        Me.tbPadrao.TabIndex = 0
        Me.tbPadrao.Text = "MivirexToolStrip1"
        Me.tbPadrao.TipoToolBar = RePro.MivirexToolStrip.TipoTool.DefaultTool
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Tag = "IN"
        Me.ToolStripButton10.Text = "Inserir"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Tag = "ED"
        Me.ToolStripButton1.Text = "Editar"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Enabled = False
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton12.Tag = "GR"
        Me.ToolStripButton12.Text = "Gravar"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Enabled = False
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Tag = "CA"
        Me.ToolStripButton13.Text = "Cancelar"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Enabled = False
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton14.Tag = "EX"
        Me.ToolStripButton14.Text = "Apagar"
        '
        'dgvResult
        '
        Me.dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResult.ConnectionString = Nothing
        Me.dgvResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResult.IsBusy = False
        Me.dgvResult.Location = New System.Drawing.Point(0, 0)
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.SelectOnReaload = True
        Me.dgvResult.Size = New System.Drawing.Size(283, 353)
        Me.dgvResult.SQL = ""
        Me.dgvResult.TabIndex = 0
        Me.dgvResult.TypeConnection = RePro.MivirexGridView.EnumTypeConection.NoData
        '
        'frmFerramentasCaracteres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(283, 453)
        Me.Controls.Add(Me.dgvResult)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFerramentasCaracteres"
        Me.Text = "Caracteres"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gpbItem.ResumeLayout(False)
        Me.gpbItem.PerformLayout()
        Me.tbPadrao.ResumeLayout(False)
        Me.tbPadrao.PerformLayout()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbPadrao As RePro.MivirexToolStrip
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvResult As RePro.MivirexGridView
    Friend WithEvents gpbItem As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCharOrig As RePro.MivirexTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCharDest As RePro.MivirexTextBox
End Class
