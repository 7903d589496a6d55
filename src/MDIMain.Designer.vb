<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMain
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
        Me.components = New System.ComponentModel.Container
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip
        Me.mnuFerramentas = New System.Windows.Forms.ToolStripMenuItem("Ferramentas")
        Me.mnuUsuarios = New System.Windows.Forms.ToolStripMenuItem("Usuários")
        Me.mnuVariaveis = New System.Windows.Forms.ToolStripMenuItem("Variáveis")
        Me.mnuWebServices = New System.Windows.Forms.ToolStripMenuItem("Web Services")
        Me.mnuCaracteres = New System.Windows.Forms.ToolStripMenuItem("Caracteres")
        Me.mnuChaves = New System.Windows.Forms.ToolStripMenuItem("Chaves")
        Me.mnuAssinaturaArquivo = New System.Windows.Forms.ToolStripMenuItem("Validar Assinatura")
        Me.mnuAssinaturaLote = New System.Windows.Forms.ToolStripMenuItem("Assinatura em Lote")
        Me.mnuANSIToUTF8 = New System.Windows.Forms.ToolStripMenuItem("ANSI para UTF-8")
        Me.mnuBuscarXML = New System.Windows.Forms.ToolStripMenuItem("Buscar XML")
        Me.mnuDANFEHomologar = New System.Windows.Forms.ToolStripMenuItem("Homologar DANFE")
        Me.mnuDANFEVisualizar = New System.Windows.Forms.ToolStripMenuItem("Visualizar DANFE")
        Me.mnuInbox = New System.Windows.Forms.ToolStripMenuItem("Caixa de Entrada")
        Me.mnuConfiguracoes = New System.Windows.Forms.ToolStripMenuItem("Configurações")
        Me.mnuGatilhos = New System.Windows.Forms.ToolStripMenuItem("Gatilhos")
        Me.mnuGatilhosMestre = New System.Windows.Forms.ToolStripMenuItem("Mestre")
        Me.mnuGatilhosDinamicos = New System.Windows.Forms.ToolStripMenuItem("Dinâmicos")
        Me.mnuGatilhosTestes = New System.Windows.Forms.ToolStripMenuItem("Testes de Gatilho")
        Me.mnuManutencao = New System.Windows.Forms.ToolStripMenuItem("Manutenção da Base de Dados")
        Me.mnuSair = New System.Windows.Forms.ToolStripMenuItem("Sair")
        Me.systrayRepro = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.imglstGrdvTriggers = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFerramentas, Me.mnuGatilhos, Me.mnuManutencao, Me.mnuSair})
        Me.mnuGatilhos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGatilhosMestre, Me.mnuGatilhosDinamicos, Me.mnuGatilhosTestes})
        Me.mnuPrincipal.Name = "mnuPrincipal"
        '
        'mnuFerramentas
        '
        Me.mnuFerramentas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConfiguracoes, Me.mnuUsuarios, Me.mnuVariaveis, Me.mnuWebServices, Me.mnuCaracteres, Me.mnuChaves, Me.mnuAssinaturaArquivo, Me.mnuAssinaturaLote, Me.mnuANSIToUTF8, Me.mnuBuscarXML, Me.mnuDANFEHomologar, Me.mnuDANFEVisualizar, Me.mnuInbox})
        Me.mnuFerramentas.Name = "mnuFerramentas"
        Me.mnuUsuarios.Name = "mnuUsuarios"
        Me.mnuSair.Name = "mnuSair"
        '
        'systrayRepro
        '
        Me.systrayRepro.Text = "RePro"
        '
        'imglstGrdvTriggers
        '
        Me.imglstGrdvTriggers.ImageSize = New System.Drawing.Size(16, 16)
        '
        'MDIMain
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "MDIMain"
        Me.Text = "RePro"
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFerramentas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsuarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVariaveis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWebServices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCaracteres As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChaves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssinaturaArquivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssinaturaLote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuANSIToUTF8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuscarXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDANFEHomologar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDANFEVisualizar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConfiguracoes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGatilhos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGatilhosMestre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGatilhosDinamicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGatilhosTestes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManutencao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSair As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents systrayRepro As System.Windows.Forms.NotifyIcon
    Friend WithEvents imglstGrdvTriggers As System.Windows.Forms.ImageList

End Class
