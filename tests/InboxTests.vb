Imports RePro

''' <summary>
''' Caixa de Entrada against a POP3 server on this machine (Debian's dovecot) that serves the
''' form's pop.gmail.com:995 (hosts entry from .ci/run) with a test certificate for that name.
''' </summary>
Public Class InboxTests
    ''' <summary>
    ''' Fresh folder for the server's configuration, certificate, users file, state, log and mail;
    ''' strCaixa is the account's maildir inside it.
    ''' </summary>
    Private strServidor As String
    Private strCaixa As String

    ''' <summary>
    ''' Starts dovecot with its own folder, the account the form names and a trusted certificate.
    ''' </summary>
    Private Sub IniciarServidor()
        strServidor = Pasta()
        strCaixa = Path.Combine(strServidor, "caixa.entrada@mail.example")
        ' The random organisation gives each run a distinct self-signed certificate whose CN and
        ' SAN match the host the form connects to; cert-sync --user then adds it to the user's
        ' trust store, so the form's TLS check accepts it.
        Executar("openssl", "req -x509 -newkey rsa:2048 -nodes -keyout pop.key -out pop.pem -subj /O=Teste" & Guid.NewGuid.ToString("N") & "/CN=pop.gmail.com -addext subjectAltName=DNS:pop.gmail.com -days 2", strServidor)
        Executar("cert-sync", "--user pop.pem", strServidor)
        File.WriteAllText(Path.Combine(strServidor, "users"), "caixa.entrada@mail.example:{PLAIN}<PASSWORD>" & vbLf)
        ' The configuration serves only POP3 on loopback; the plain listener is off with port 0,
        ' and pop3s runs on 995 with SSL required. The static userdb puts each user's maildir
        ' under the server folder, named after the user, which is why strCaixa is the full
        ' address.
        File.WriteAllText(Path.Combine(strServidor, "dovecot.conf"), String.Join(vbLf, {
            "protocols = pop3", "listen = 127.0.0.1", "base_dir = " & strServidor & "/run", "state_dir = " & strServidor & "/state",
            "log_path = " & strServidor & "/dovecot.log", "ssl = required", "ssl_cert = <" & strServidor & "/pop.pem", "ssl_key = <" & strServidor & "/pop.key",
            "auth_mechanisms = plain", "passdb {", "  driver = passwd-file", "  args = scheme=PLAIN username_format=%u " & strServidor & "/users", "}",
            "userdb {", "  driver = static", "  args = uid=nobody gid=nogroup home=" & strServidor & "/%u mail=maildir:" & strServidor & "/%u", "}",
            "service pop3-login {", "  inet_listener pop3 {", "    port = 0", "  }", "  inet_listener pop3s {", "    port = 995", "    ssl = yes", "  }", "}"}) & vbLf)
        ' A maildir needs its new, cur and tmp subfolders before the server can read it.
        For Each strSub In {"new", "cur", "tmp"}
            Directory.CreateDirectory(Path.Combine(strCaixa, strSub))
        Next
        ' The userdb runs mail access as nobody/nogroup, so the whole tree is opened up for it.
        Executar("chmod", "-R 777 .", strServidor)
        Executar("sh", "-c ""dovecot -c dovecot.conf > /dev/null 2>&1""", strServidor)
    End Sub

    ''' <summary>
    ''' Writes a multipart message straight into the maildir's new folder, named after nome. It has
    ''' a text part plus one base64 attachment per name, whose content is
    ''' "&lt;conteudo&gt;name&lt;/conteudo&gt;". chmod 666 lets the server delete the file after
    ''' retrieval.
    ''' </summary>
    Private Sub Entregar(ByVal nome As String, ByVal ParamArray anexos() As String)
        Dim texto As String = "From: fornecedor@example.com" & vbCrLf & "To: caixa.entrada@mail.example" & vbCrLf & "Subject: " & nome & vbCrLf & "MIME-Version: 1.0" & vbCrLf &
            "Content-Type: multipart/mixed; boundary=""limite""" & vbCrLf & vbCrLf & "--limite" & vbCrLf & "Content-Type: text/plain" & vbCrLf & vbCrLf & "Segue anexo." & vbCrLf
        For Each anexo In anexos
            texto &= "--limite" & vbCrLf & "Content-Type: application/octet-stream; name=""" & anexo & """" & vbCrLf & "Content-Disposition: attachment; filename=""" & anexo & """" & vbCrLf &
                "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("<conteudo>" & anexo & "</conteudo>")) & vbCrLf
        Next
        File.WriteAllText(Path.Combine(strCaixa, "new", nome), texto & "--limite--" & vbCrLf)
        Executar("chmod", "666 " & nome, Path.Combine(strCaixa, "new"))
    End Sub

    <Fact>
    Public Sub Download_salva_os_XML_apaga_do_servidor_e_avisa_sem_servidor()
        AbrirBase()
        ' Old .eml files and this month's attachment folder are removed so the assertions count
        ' only this run's output.
        Dim strMails As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mails")
        For Each eml In Directory.GetFiles(strMails, "*.eml")
            File.Delete(eml)
        Next
        Dim strAnexos As String = Path.Combine(strMails, "anexos", Format(Now, "yyyyMM"))
        If Directory.Exists(strAnexos) Then Directory.Delete(strAnexos, True)
        IniciarServidor()
        Dim frm As New FrmInbox
        frm.MdiParent = Principal()
        frm.Show()
        Try
            Entregar("1", "35261211222333000181550010000001011000007077-nfe.xml")
            Entregar("2", "35261211222333000181550010000001021000007147-procNFe.xml")
            Entregar("3-ERRATA", "danfe.pdf")
            ' No dialog is expected. Only the two XML attachments are saved, under their own
            ' names; the message without XML is kept whole as an .eml; and the maildir ends empty
            ' apart from the server's own dovecot files.
            Assert.Equal(0, FecharDialogos(Sub() frm.CmdDownload.PerformClick()))
            Assert.Equal({"35261211222333000181550010000001011000007077-nfe.xml", "35261211222333000181550010000001021000007147-procNFe.xml"},
                         Directory.GetFiles(strAnexos).Select(Function(a) Path.GetFileName(a)).OrderBy(Function(a) a))
            Assert.Equal("<conteudo>35261211222333000181550010000001011000007077-nfe.xml</conteudo>", File.ReadAllText(Directory.GetFiles(strAnexos).OrderBy(Function(a) a).First))
            Assert.Contains("Subject: 3", File.ReadAllText(Directory.GetFiles(strMails, "*.eml").Single))
            Assert.Empty(Directory.GetFiles(strCaixa, "*", SearchOption.AllDirectories).Where(Function(a) Not Path.GetFileName(a).StartsWith("dovecot")))

            ' A second download finds nothing new, so there are still 2 attachment files.
            Assert.Equal(0, FecharDialogos(Sub() frm.CmdDownload.PerformClick()))
            Assert.Equal(2, Directory.GetFiles(strAnexos).Length)
            Assert.Equal(0, FecharDialogos(Sub() frm.CmdClose.PerformClick()))
        Finally
            ' The server is stopped in Finally so it does not keep port 995 when an assertion
            ' fails.
            Executar("dovecot", "-c dovecot.conf stop", strServidor)
        End Try
        ' The pause lets the server go down; a download then raises one dialog whose text contains
        ' "refused".
        Threading.Thread.Sleep(500)
        Assert.Equal(1, FecharDialogos(Sub() frm.CmdDownload.PerformClick()))
        Assert.Contains("refused", Mensagens(0))
        frm.Close()
    End Sub
End Class
