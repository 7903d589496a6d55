Imports RePro

Public Class InicioTests

    ''' <summary>
    ''' Builds a login form with a single user entry and calls its private VerificaPermissao through
    ''' reflection. The tests expect 1 for admin, 2 for user and 0 for a wrong password.
    ''' </summary>
    Private Function Nivel(ByVal usuario As String, ByVal senha As String) As Integer
        Dim frm As New frmLogin
        frm.cmbUsuario.Add(usuario, usuario, "")
        frm.cmbUsuario.SelectedIndex = 0
        frm.txtSenha.Text = senha
        Return Privado(frm, "VerificaPermissao")
    End Function

    <Fact>
    Public Sub Login_da_o_nivel_do_usuario_e_recusa_senha_errada()
        AbrirBase()
        Assert.Equal(1, Nivel("admin", "admin"))
        Assert.Equal(2, Nivel("user", "user"))
        Assert.Equal(0, Nivel("admin", "errada"))
    End Sub

    <Fact>
    Public Sub Troca_de_senha_vale_no_login_e_confirmacao_diferente_e_recusada()
        AbrirBase()
        Dim frm As New frmFerramentasUsuarios
        frm.Show()
        frm.txtSenha0.Text = "nova"
        frm.txtSenha1.Text = "outra"
        ' With a confirmation that differs, the password is not changed, so "nova" still gives 0.
        FecharDialogos(Sub() frm.cmdOK.PerformClick())
        Assert.Equal(0, Nivel("user", "nova"))

        frm.txtSenha1.Text = "nova"
        FecharDialogos(Sub() frm.cmdOK.PerformClick())
        Assert.Equal(2, Nivel("user", "nova"))
        Assert.Equal(0, Nivel("user", "user"))
        ' Restores the "user" password so other tests that log in as user/user still get level 2.
        FecharDialogos(Sub()
                           frm.txtSenha0.Text = "user" : frm.txtSenha1.Text = "user" : frm.cmdOK.PerformClick()
                       End Sub)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Registro_de_config_xml_libera_o_inicio_e_sua_falta_o_impede()
        Dim strArquivo As String = Path.GetTempFileName()
        ' PegaConfiguracaoRePro reads the file named by strConfigFile. A registro element sets
        ' blnStartRePro and puts xNomeRazao on the splash form; an empty Configuracoes raises one
        ' dialog and leaves the flag False.
        strConfigFile = strArquivo
        File.WriteAllText(strArquivo, "<Configuracoes><registro chave=""K-1""><xNomeRazao>Empresa</xNomeRazao><nDocto>1</nDocto></registro></Configuracoes>")
        blnStartRePro = False
        PegaConfiguracaoRePro()
        Assert.True(blnStartRePro)
        Assert.Equal("Empresa", RePro.My.MyProject.Forms.frmSplash.lblRegistrado.Text)

        File.WriteAllText(strArquivo, "<Configuracoes/>")
        blnStartRePro = False
        Assert.Equal(1, FecharDialogos(AddressOf PegaConfiguracaoRePro))
        Assert.False(blnStartRePro)
    End Sub

End Class
