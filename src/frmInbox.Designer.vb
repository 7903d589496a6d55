<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInbox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.CmdDownload = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Scintilla1 = New ScintillaNet.Scintilla()
        CType(Me.Scintilla1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(12, 40)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(513, 117)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'CmdDownload
        '
        Me.CmdDownload.Location = New System.Drawing.Point(12, 12)
        Me.CmdDownload.Name = "CmdDownload"
        Me.CmdDownload.Size = New System.Drawing.Size(95, 22)
        Me.CmdDownload.TabIndex = 1
        Me.CmdDownload.Text = "Button1"
        Me.CmdDownload.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 163)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(513, 201)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.WordWrap = False
        '
        'CmdClose
        '
        Me.CmdClose.Location = New System.Drawing.Point(113, 12)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(86, 22)
        Me.CmdClose.TabIndex = 3
        Me.CmdClose.Text = "Button1"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(253, 387)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(210, 19)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Scintilla1
        '
        Me.Scintilla1.Location = New System.Drawing.Point(66, 370)
        Me.Scintilla1.Name = "Scintilla1"
        Me.Scintilla1.Size = New System.Drawing.Size(102, 41)
        Me.Scintilla1.Styles.BraceBad.FontName = "Verdana"
        Me.Scintilla1.Styles.BraceLight.FontName = "Verdana"
        Me.Scintilla1.Styles.ControlChar.FontName = "Verdana"
        Me.Scintilla1.Styles.Default.FontName = "Verdana"
        Me.Scintilla1.Styles.IndentGuide.FontName = "Verdana"
        Me.Scintilla1.Styles.LastPredefined.FontName = "Verdana"
        Me.Scintilla1.Styles.LineNumber.FontName = "Verdana"
        Me.Scintilla1.Styles.Max.FontName = "Verdana"
        Me.Scintilla1.TabIndex = 5
        '
        'FrmInbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 450)
        Me.Controls.Add(Me.Scintilla1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.CmdDownload)
        Me.Controls.Add(Me.ListView1)
        Me.Name = "FrmInbox"
        Me.Text = "FrmInbox"
        CType(Me.Scintilla1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents CmdDownload As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Scintilla1 As ScintillaNet.Scintilla
End Class
