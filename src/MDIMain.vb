''' <summary>
''' The main window: a menu that opens each screen as an MDI child. Closing it hides it to the
''' tray, from where a double-click asks for the login again.
''' </summary>
Public Class MDIMain

    ''' <summary>
    ''' 0 and 1 show every menu; 2 hides the administration screens.
    ''' </summary>
    Public Sub HideMenu(ByVal intApenas As Integer)
        ' Any value up to 1, negatives included, shows the four menus below, and any value above
        ' 1, not only 2, hides all four together, since they share one flag.
        Dim blnTudo As Boolean = (intApenas <= 1)
        mnuUsuarios.Visible = blnTudo
        mnuManutencao.Visible = blnTudo
        mnuConfiguracoes.Visible = blnTudo
        mnuGatilhos.Visible = blnTudo
    End Sub

    ''' <summary>
    ''' Every menu handler passes a new instance, so picking the same item twice opens a second
    ''' window of that screen instead of focusing the first. MdiParent is set before Show so that
    ''' the child opens inside this window.
    ''' </summary>
    Private Sub AbrirForm(ByVal frm As Form)
        frm.MdiParent = Me
        frm.Icon = Me.Icon
        frm.Show()
        frm.BringToFront()
    End Sub

    Private Sub MDIMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The tray icon reuses the window icon and only becomes visible when FormClosing hides the
        ' window.
        systrayRepro.Icon = Me.Icon
        ' Both dots are drawn at run time and stored under the keys "ok" and "no", which is how
        ' controls using this image list pick them.
        imglstGrdvTriggers.Images.Add("ok", Imagem(Color.Green))
        imglstGrdvTriggers.Images.Add("no", Imagem(Color.Red))
    End Sub

    ''' <summary>
    ''' Makes a 16×16 bitmap with a 10-pixel filled circle at offset 3, which leaves 3 pixels free
    ''' on every side (3 + 10 + 3 = 16). The rest keeps the new bitmap's transparent default.
    ''' </summary>
    Private Function Imagem(ByVal Cor As Color) As Bitmap
        Imagem = New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(Imagem)
            g.FillEllipse(New SolidBrush(Cor), 3, 3, 10, 10)
        End Using
    End Function

    Private Sub MDIMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user becomes hiding to the tray; closes for other reasons, such as a
        ' Windows shutdown or Application.Exit, go through and end the window.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
            systrayRepro.Visible = True
        End If
    End Sub

    Private Sub systrayRepro_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles systrayRepro.DoubleClick
        ' Only the login is shown here, while the main window stays hidden and the tray icon stays
        ' visible.
        frmLogin.SplashStart = False
        frmLogin.Show()
    End Sub

    ''' <summary>
    ''' End stops the process at once without raising FormClosing, so this exit skips the
    ''' hide-to-tray path, and open children get no closing events either.
    ''' </summary>
    Private Sub mnuSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSair.Click
        End
    End Sub

    ''' <summary>
    ''' mnuConfiguracoes is one of the four menus HideMenu turns off, along with mnuUsuarios and
    ''' mnuManutencao.
    ''' </summary>
    Private Sub mnuConfiguracoes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConfiguracoes.Click
        AbrirForm(New frmFerramentasConfiguracoes)
    End Sub

    Private Sub mnuGatilhosMestre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGatilhosMestre.Click
        AbrirForm(New frmGatilhosMestres)
    End Sub

    Private Sub mnuGatilhosDinamicos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGatilhosDinamicos.Click
        AbrirForm(New frmGatilhosDinamicos)
    End Sub

    Private Sub mnuGatilhosTestes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGatilhosTestes.Click
        AbrirForm(New frmGatilhosTestes)
    End Sub

    Private Sub mnuUsuarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUsuarios.Click
        AbrirForm(New frmFerramentasUsuarios)
    End Sub

    Private Sub mnuVariaveis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVariaveis.Click
        AbrirForm(New frmFerramentasVariaveis)
    End Sub

    Private Sub mnuWebServices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWebServices.Click
        AbrirForm(New frmFerramentasWebServices)
    End Sub

    Private Sub mnuCaracteres_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCaracteres.Click
        AbrirForm(New frmFerramentasCaracteres)
    End Sub

    Private Sub mnuChaves_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChaves.Click
        AbrirForm(New frmFerramentasChaves)
    End Sub

    Private Sub mnuAssinaturaArquivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAssinaturaArquivo.Click
        AbrirForm(New frmFerramentasAssinaturaArquivo)
    End Sub

    Private Sub mnuAssinaturaLote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAssinaturaLote.Click
        AbrirForm(New frmFerramentasAssinaturaLote)
    End Sub

    Private Sub mnuANSIToUTF8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuANSIToUTF8.Click
        AbrirForm(New frmFerramentasANSIToUTF8)
    End Sub

    Private Sub mnuBuscarXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBuscarXML.Click
        AbrirForm(New frmFerramentasBuscarXML)
    End Sub

    Private Sub mnuDANFEHomologar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDANFEHomologar.Click
        AbrirForm(New frmFerramentasDANFEHomologar)
    End Sub

    Private Sub mnuDANFEVisualizar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDANFEVisualizar.Click
        AbrirForm(New frmFerramentasDANFEVisualizar)
    End Sub

    Private Sub mnuInbox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInbox.Click
        AbrirForm(New FrmInbox)
    End Sub

    Private Sub mnuManutencao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuManutencao.Click
        AbrirForm(New frmQueryEditor)
    End Sub

End Class
