<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFerramentasUsuarios
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSenha1 = New RePro.MivirexTextBox
        Me.txtSenha0 = New RePro.MivirexTextBox
        Me.cmbUsuarios = New RePro.MivirexComboBox
        Me.SuspendLayout()
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Usuário:"
        'cmdOK
        Me.cmdOK.Location = New System.Drawing.Point(240, 91)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Senha Nova:"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Confirmar Senha:"
        'txtSenha1
        Me.txtSenha1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSenha1.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtSenha1.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtSenha1.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtSenha1.EnterToTab = True
        Me.txtSenha1.Location = New System.Drawing.Point(106, 65)
        Me.txtSenha1.Mascara = Nothing
        Me.txtSenha1.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtSenha1.Name = "txtSenha1"
        Me.txtSenha1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtSenha1.Size = New System.Drawing.Size(209, 20)
        Me.txtSenha1.TabIndex = 3
        Me.txtSenha1.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        'txtSenha0
        Me.txtSenha0.BackColor = System.Drawing.SystemColors.Window
        Me.txtSenha0.BGColorDefault = System.Drawing.SystemColors.Window
        Me.txtSenha0.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.txtSenha0.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.txtSenha0.EnterToTab = True
        Me.txtSenha0.Location = New System.Drawing.Point(106, 39)
        Me.txtSenha0.Mascara = Nothing
        Me.txtSenha0.MascaraPredefinida = RePro.MivirexTextBox.DataPreMask.Pesonalizada
        Me.txtSenha0.Name = "txtSenha0"
        Me.txtSenha0.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtSenha0.Size = New System.Drawing.Size(209, 20)
        Me.txtSenha0.TabIndex = 2
        Me.txtSenha0.TipoDados = RePro.MivirexTextBox.DataType.AlfanumericoComSimbolos
        'cmbUsuarios
        Me.cmbUsuarios.BGColorDisabled = System.Drawing.Color.LemonChiffon
        Me.cmbUsuarios.BGColorOnFocus = System.Drawing.Color.LightGray
        Me.cmbUsuarios.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbUsuarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUsuarios.FormattingEnabled = True
        Me.cmbUsuarios.Location = New System.Drawing.Point(106, 12)
        Me.cmbUsuarios.Name = "cmbUsuarios"
        Me.cmbUsuarios.Size = New System.Drawing.Size(209, 21)
        Me.cmbUsuarios.SQL = Nothing
        Me.cmbUsuarios.TabIndex = 0
        'frmFerramentasUsuarios
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(333, 126)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtSenha1)
        Me.Controls.Add(Me.txtSenha0)
        Me.Controls.Add(Me.cmbUsuarios)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFerramentasUsuarios"
        Me.Text = "Usuários"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbUsuarios As RePro.MivirexComboBox
    Friend WithEvents txtSenha0 As RePro.MivirexTextBox
    Friend WithEvents txtSenha1 As RePro.MivirexTextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
