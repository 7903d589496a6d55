Imports RePro

''' <summary>
''' The client database is the local PostgreSQL that .ci/run starts (role and database repro).
''' </summary>
Public Class ClienteTests

    ''' <summary>
    ''' ODBC connection through the MSDASQL provider to the local client database. The browse
    ''' button's dialog is handed this exact string, and txtConnString is then expected to hold it.
    ''' </summary>
    Private Const CONEXAO As String = "Provider=MSDASQL.1;Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=repro;Uid=repro;Pwd=[DB.Password]"

    Private Function AbrirConfiguracoes() As frmFerramentasConfiguracoes
        Dim frm As New frmFerramentasConfiguracoes
        ' Show runs inside FecharDialogos, like each action below that can raise a message box.
        FecharDialogos(Sub() frm.Show())
        Return frm
    End Function

    <Fact>
    Public Sub Configuracoes_salva_recarrega_e_testa_conexao_certificado_e_email()
        AbrirBase()
        Dim cert = CertificadoTeste()
        ' The certificate is placed in the user's store before the form opens. The certificate
        ' button can then pick a certificate with a private key, which HasPrivateKey checks later.
        InstalarNoRepositorio(cert)
        Dim frm = AbrirConfiguracoes()
        ' The fields start from the stored configuration: conn.string, UF 35 and the NF-e
        ' namespace.
        Assert.Equal(BuscaConfig("conn.string"), frm.txtConnString.Text)
        Assert.Equal("35", frm.cmbNFeUF.Value)
        Assert.Equal("http://www.portalfiscal.inf.br/nfe", frm.txtNFeNameSpace.Text)

        frm.txtConnString.Text = ""
        FecharDialogos(Sub() Clicar(frm.tbPadrao, "GR"))
        ' With an empty connection string, GR is refused and only the message is shown.
        Assert.Equal("Digite uma string de conexão!", Mensagens(0))

        FecharDialogos(Sub() frm.cmdProcurar2.PerformClick(), CONEXAO)
        Assert.Equal(CONEXAO, frm.txtConnString.Text)
        frm.txtConnPassword.Text = "errada"
        FecharDialogos(Sub() frm.cmdTestarConexao.PerformClick())
        ' With the wrong password the message is only checked not to be the success text, since
        ' the failure text can vary.
        Assert.NotEqual("Conectou com sucesso!", Mensagens(0))
        frm.txtConnPassword.Text = "repro"
        FecharDialogos(Sub() frm.cmdTestarConexao.PerformClick())
        Assert.Equal("Conectou com sucesso!", Mensagens(0))

        frm.tabConfiguracoes.SelectedIndex = 1
        FecharDialogos(Sub() frm.cmdCertificado.PerformClick())
        Assert.Equal(NFeCertificado.oCertificado.Subject, frm.txtCertNome.Text)
        frm.txtCertNome.Text = cert.Subject
        ' Putting the generated certificate's subject in the name box and calling
        ' MostraDadosCertificadoAdicionais fills the expiry label. The label shows NotAfter
        ' formatted by the default ToString of the current culture.
        FecharDialogos(Sub() Privado(frm, "MostraDadosCertificadoAdicionais"))
        Assert.Equal(cert.NotAfter.ToString, frm.lblCertValidade.Text)
        Assert.True(NFeCertificado.oCertificado.HasPrivateKey)

        Dim strPasta As String = Pasta()
        frm.txtPastaProtocolos.Text = strPasta
        frm.txtPastaRepositorio.Text = strPasta
        frm.txtPastaSchemas.Text = strPasta
        frm.cmbNFeUF.Buscar = "43"
        frm.txtMailSMTP.Text = "127.0.0.1"
        frm.txtMailLoginPassword.Text = "segredo"
        Dim validade As String = frm.lblCertValidade.Text
        ' The expiry is set to yesterday so GR refuses the save. While refused, caminhos.schemas
        ' keeps its prior value "schemas". Once the real validity is restored, the save stores
        ' strPasta.
        frm.lblCertValidade.Text = Now.AddDays(-1).ToString
        FecharDialogos(Sub() Clicar(frm.tbPadrao, "GR"))
        Assert.Equal("Certificado já expirou!", Mensagens(0))
        Assert.Equal("schemas", BuscaConfig("caminhos.schemas"))
        frm.lblCertValidade.Text = validade
        FecharDialogos(Sub() Clicar(frm.tbPadrao, "GR"))
        Assert.Equal(strPasta, BuscaConfig("caminhos.schemas"))
        ' Both passwords are stored in another form than typed, while the live strConnString
        ' carries the plain one.
        Assert.NotEqual("repro", BuscaConfig("conn.senha"))
        Assert.NotEqual("segredo", BuscaConfig("mail.login.password"))
        Assert.Contains("Pwd=repro", strConnString)

        frm.txtNFeNameSpace.Text = "outro"
        FecharDialogos(Sub() Clicar(frm.tbPadrao, "LD"))
        ' After LD the namespace shows the stored value again and the unsaved edit is gone.
        Assert.Equal("http://www.portalfiscal.inf.br/nfe", frm.txtNFeNameSpace.Text)
        frm.Close()

        frm = AbrirConfiguracoes()
        ' A fresh form shows the values persisted: UF 43, both passwords read back as typed, and
        ' the chosen certificate.
        Assert.Equal("43", frm.cmbNFeUF.Value)
        Assert.Equal("repro", frm.txtConnPassword.Text)
        Assert.Equal("segredo", frm.txtMailLoginPassword.Text)
        Assert.Equal(cert.Subject, frm.txtCertNome.Text)

        Dim strCaixa As String = Path.Combine(Pasta(), "caixa")
        Using smtp As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -c aiosmtpd.handlers.Mailbox " & strCaixa & " -l 127.0.0.1:2525") With {.UseShellExecute = False})
            ' The fixed two-second wait gives the server time to start listening before the mail
            ' test connects.
            Threading.Thread.Sleep(2000)
            frm.txtMailPort.Text = "2525"
            frm.txtMailLoginUsername.Text = "repro"
            frm.txtMailLoginPassword.Text = "repro"
            frm.txtMailTestFrom.Text = "repro@localhost"
            frm.txtMailTestDest.Text = "cliente@localhost"
            frm.tabConfiguracoes.SelectedIndex = 5
            FecharDialogos(Sub() frm.cmdMailTestar.PerformClick())
            ' The server is killed once the send has returned. Single then requires exactly one
            ' message file in caixa/new.
            smtp.Kill()
        End Using
        Assert.Equal("E-Mail enviado com sucesso!", Mensagens(0))
        Assert.Contains("Teste de envio de e-mail pelo RePro", File.ReadAllText(Directory.GetFiles(Path.Combine(strCaixa, "new")).Single))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Gatilho_mestre_testa_no_banco_do_cliente_grava_e_passa_pelo_console_SQL()
        AbrirBase()
        Dim cripto As New ClsCrypto
        SalvaConfig("conn.string", CONEXAO)
        ' The password is saved through ClsCrypto.Cifra rather than as plain text.
        ' PegaConexaoCliente then builds the client connection from these two settings before any
        ' window opens.
        SalvaConfig("conn.senha", cripto.Cifra("repro"))
        PegaConexaoCliente()
        ' Principal must exist before SQL opens the console, which is looked up below among its
        ' MdiChildren.
        Principal()
        Dim frm As New frmGatilhosMestres
        frm.Show()
        Assert.Equal(10, frm.grdvGatilhos.RowCount)
        ' After the NULL row is filtered out, the query returns the column named {trigger} with
        ' two rows holding '{NFeStatus}'. TST is expected to mark {NFeStatus} and not {NFeDados}.
        frm.txtSQL.Text = "SELECT x AS ""{trigger}"" FROM (VALUES ('{NFeStatus}'), ('{NFeStatus}'), (NULL)) t(x) WHERE x IS NOT NULL"
        Clicar(frm.tbDados, "TST")
        ' Reads each row's status icon as a bitmap and counts a green channel above 100 at pixel
        ' (8,8) as marked. ToDictionary throws if two of the 10 rows share a trigger name.
        Dim marcados = Enumerable.Range(0, 10).ToDictionary(Function(i) CStr(frm.grdvGatilhos.Rows(i).Cells("GatilhoNome").Value),
                                                           Function(i) CType(frm.grdvGatilhos.Rows(i).Cells("GatilhoOK").Value, Drawing.Bitmap).GetPixel(8, 8).G > 100)
        Assert.True(marcados("{NFeStatus}"))
        Assert.False(marcados("{NFeDados}"))

        Clicar(frm.tbDados, "GR")
        Assert.Equal(frm.txtSQL.Text, Consulta("SELECT consulta_sql FROM gatilhos WHERE nome_gatilho='MainTrigger'"))

        Clicar(frm.tbDados, "SQL")
        ' The console is the last frmQueryEditor among the MDI children. Closing it copies its
        ' text back into the trigger form, as the last assertion checks.
        Dim console = Principal.MdiChildren.OfType(Of frmQueryEditor).Last
        Assert.Equal(frm.txtSQL.Text, console.txtSQL.Text)
        console.txtSQL.Text = "SELECT 1"
        console.Close()
        Assert.Equal("SELECT 1", frm.txtSQL.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Gatilhos_dinamicos_inclui_edita_exclui_e_exige_nome()
        AbrirBase()
        Dim frm As New frmGatilhosDinamicos
        frm.Show()
        Clicar(frm.tbDados, "IN")
        frm.txtSQL.Text = "SELECT 1"
        ' Saving with SQL but no name must be refused, leaving only the message.
        FecharDialogos(Sub() Clicar(frm.tbDados, "GR"))
        Assert.Equal("Nome do gatilho não está preenchido!", Mensagens(0))
        frm.txtNomeGatilho.Text = "itens"
        frm.txtDescricao.Text = "Itens da nota"
        Clicar(frm.tbDados, "GR")
        ' The new trigger is stored with tipo 'dyn'.
        Assert.Equal("SELECT 1", Consulta("SELECT consulta_sql FROM gatilhos WHERE nome_gatilho='itens' AND tipo='dyn'"))

        ' Finds the row by the name in column 1 instead of assuming a position. First throws if
        ' the save did not add it.
        Dim linha As Integer = frm.grdvGatilhosDyn.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "itens").Index
        frm.grdvGatilhosDyn.Focus()
        frm.grdvGatilhosDyn.CurrentCell = frm.grdvGatilhosDyn.Rows(linha).Cells(1)
        Clicar(frm.tbDados, "ED")
        Assert.Equal("Itens da nota", frm.txtDescricao.Text)
        frm.txtSQL.Text = "SELECT 2"
        Clicar(frm.tbDados, "GR")
        Assert.Equal("SELECT 2", Consulta("SELECT consulta_sql FROM gatilhos WHERE nome_gatilho='itens'"))

        ' Selects the same row and runs ED again so that EX acts on this trigger. The confirmation
        ' dialog goes through FecharDialogos.
        frm.grdvGatilhosDyn.CurrentCell = frm.grdvGatilhosDyn.Rows(linha).Cells(1)
        Clicar(frm.tbDados, "ED")
        FecharDialogos(Sub() Clicar(frm.tbDados, "EX"))
        ' count(*) is bigint in PostgreSQL, so the result is compared with the Long 0L.
        Assert.Equal(0L, Consulta("SELECT count(*) FROM gatilhos WHERE nome_gatilho='itens'"))
        frm.Close()
    End Sub

End Class
