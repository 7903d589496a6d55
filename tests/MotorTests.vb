Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports RePro

''' <summary>
''' The engine as Gatilhos Testes drives it: "Inicia Configs.", then "Inicia Processo" over the
''' client database in PostgreSQL (Cliente.sql) with the triggers of Gatilhos.sql.
''' </summary>
Public Class MotorTests
    ''' <summary>
    ''' Shared, so Gatilhos.sql runs only once for all instances of this class in the process; later
    ''' Preparar calls skip it.
    ''' </summary>
    Private Shared blnGatilhos As Boolean
    Private strRepositorio As String
    Private strProtocolos As String

    ''' <summary>
    ''' Client tables and triggers in place, the test certificate chosen, Gatilhos Testes open with
    ''' its settings loaded.
    ''' </summary>
    Private Function Preparar(Optional ByVal pedidos As String = "", Optional ByVal servicos As String = "http://127.0.0.1:8085/") As frmGatilhosTestes
        AbrirBase()
        ' The same test certificate is installed, named in certificado.nome, and later used by
        ' Assinado to check signatures.
        Dim cert = CertificadoTeste()
        InstalarNoRepositorio(cert)
        SalvaConfig("conn.string", "Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=repro;Uid=repro;Pwd=[DB.Password]")
        ' The password is kept separately in conn.senha, encrypted with ClsCrypto.Cifra.
        SalvaConfig("conn.senha", New ClsCrypto().Cifra("repro"))
        SalvaConfig("certificado.nome", cert.Subject)
        ' Fresh repository and protocol folders on each call, so Arquivos sees only files from
        ' this test.
        strRepositorio = Pasta()
        SalvaConfig("caminhos.repositorio", strRepositorio)
        strProtocolos = Pasta()
        SalvaConfig("caminhos.protocolos", strProtocolos)
        SalvaConfig("caminhos.schemas", "schemas")
        PegaConexaoCliente()
        If Not blnGatilhos Then mySQLite.Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Gatilhos.sql")))
        blnGatilhos = True
        Dim ws As New XmlDocument
        ws.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebServices.xml"))
        ' Each ws element is inserted or replaced with its URL prefix swapped for servicos, which
        ' lets a test point every service at another address.
        For Each item As XmlElement In ws.GetElementsByTagName("ws")
            mySQLite.Execute("INSERT OR REPLACE INTO webservices VALUES(@p0, @p1, @p2, @p3)", item.GetAttribute("cod_uf"), item.GetAttribute("tp_amb"), item.GetAttribute("servico"), item.GetAttribute("url").Replace("http://127.0.0.1:8085/", servicos))
        Next
        ' The test's extra SQL in pedidos runs after Cliente.sql, so it can change the base rows
        ' and queue requests.
        Cliente(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Cliente.sql")) & pedidos)
        Dim frm As New frmGatilhosTestes
        frm.MdiParent = Principal()
        frm.Show()
        ' Loading the settings must show the success message as the first message.
        FecharDialogos(Sub() frm.cmdCarregaConfigs.PerformClick())
        Assert.Equal("Novas configurações carregadas com sucesso!", Mensagens(0))
        Return frm
    End Function

    ''' <summary>
    ''' With enviar False, the engine builds and stores the XML without sending it; atualizar sets
    ''' whether the update statements run.
    ''' </summary>
    Private Sub Processar(ByVal frm As frmGatilhosTestes, Optional ByVal enviar As Boolean = False, Optional ByVal atualizar As Boolean = False)
        frm.chkEnviarSEFAZ.Checked = enviar
        frm.chkExecutaAtualizacoes.Checked = atualizar
        FecharDialogos(Sub() frm.cmdIniciaProcesso.PerformClick())
    End Sub

    ''' <summary>
    ''' Looks in the current yyyyMM subfolder of the repository, or of the given folder. A missing
    ''' folder gives an empty array, and the sort keeps indexes such as (0) stable.
    ''' </summary>
    Private Function Arquivos(ByVal padrao As String, Optional ByVal pasta As String = Nothing) As String()
        Dim strPasta As String = Path.Combine(If(pasta, strRepositorio), Format(Now, "yyyyMM"))
        If Not Directory.Exists(strPasta) Then Return {}
        Return Directory.GetFiles(strPasta, padrao).OrderBy(Function(a) a).ToArray
    End Function

    Private Function Carregar(ByVal arquivo As String) As XmlDocument
        ' Whitespace is preserved because changing it would alter the digest and fail the
        ' signature check.
        Dim xDoc As New XmlDocument With {.PreserveWhitespace = True}
        xDoc.Load(arquivo)
        Return xDoc
    End Function

    Private Function Assinado(ByVal xDoc As XmlDocument) As Boolean
        Dim signed As New SignedXml(xDoc)
        ' Only the first ds:Signature is checked; verifySignatureOnly True checks the signature
        ' value with the test certificate's key, not the certificate chain.
        signed.LoadXml(CType(xDoc.GetElementsByTagName("Signature", "http://www.w3.org/2000/09/xmldsig#")(0), XmlElement))
        Return signed.CheckSignature(CertificadoTeste(), True)
    End Function

    Private Function Valido(ByVal arquivo As String, ByVal schema As String) As Boolean
        ' ValidaXML keeps its state between calls, so the namespace is set before each Run and
        ' Valido and Err.Full are read right after it.
        ValidaXML.xmlns = "http://www.portalfiscal.inf.br/nfe"
        ValidaXML.Run(arquivo, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schemas", schema))
        Return ValidaXML.Valido
    End Function

    ''' <summary>
    ''' Weights cycle 2..9 from the rightmost digit. An 11 - remainder of 10 or 11 gives "0".
    ''' Example: "123" gives 3*2+2*3+1*4=16, 16 Mod 11=5, 11-5=6, so "6"; "0" gives 11, so "0".
    ''' </summary>
    Private Shared Function Modulo11(ByVal chave As String) As String
        Dim total As Integer, peso As Integer = 2
        For i As Integer = chave.Length - 1 To 0 Step -1
            total += CInt(chave(i).ToString) * peso
            peso = If(peso = 9, 2, peso + 1)
        Next
        Dim dv As Integer = 11 - total Mod 11
        Return If(dv >= 10, "0", dv.ToString)
    End Function

    <Fact>
    Public Sub NFeDados_monta_chaveia_assina_valida_e_embute_sem_enviar()
        Dim frm = Preparar()
        ' idLote is read first because each of the two NF-e goes in its own lot, numbered lote+1
        ' and lote+2, after which idLote holds lote+2.
        Dim lote As Integer = CInt(Consulta("SELECT valor FROM variaveis WHERE nome_variavel='idLote'"))
        Processar(frm)
        Dim nfes = Arquivos("*-nfe.xml")
        Assert.Equal(2, nfes.Length)
        For Each arquivo In nfes
            Dim xDoc = Carregar(arquivo)
            Dim ide As XmlNode = xDoc.GetElementsByTagName("ide")(0)
            ' Rebuilds the 43-digit key from the XML's own fields; with its check digit appended,
            ' the 44-character key must match the file name and the infNFe Id, and its last
            ' character must match cDV.
            Dim chave As String = "35" & Format(CDate(ide("dEmi").InnerText), "yyMM") & "11222333000181550" & "01" & Format(CInt(ide("nNF").InnerText), "000000000") & "1" & ide("cNF").InnerText
            chave &= Modulo11(chave)
            Assert.Equal(chave & "-nfe.xml", Path.GetFileName(arquivo))
            Assert.Equal("NFe" & chave, xDoc.GetElementsByTagName("infNFe")(0).Attributes("Id").Value)
            Assert.Equal(chave.Substring(43), ide("cDV").InnerText)
            Assert.Equal("RePro " & RePro.My.MyProject.Application.Info.Version.ToString, ide("verProc").InnerText)
            ' Items are numbered 1 and 2 in document order.
            Assert.Equal({"1", "2"}, xDoc.GetElementsByTagName("det").Cast(Of XmlNode).Select(Function(d) d.Attributes("nItem").Value))
            Assert.True(Assinado(xDoc))
            Assert.True(Valido(arquivo, "nfe_v2.00.xsd"), ValidaXML.Err.Full)
        Next
        Assert.Equal("00000707", Carregar(nfes(0)).GetElementsByTagName("cNF")(0).InnerText & "")
        Dim lotes = Arquivos("*-env-lot.xml")
        Assert.Equal({(lote + 1) & "-env-lot.xml", (lote + 2) & "-env-lot.xml"}, lotes.Select(Function(a) Path.GetFileName(a)))
        Assert.True(Valido(lotes(0), "enviNFe_v2.00.xsd"), ValidaXML.Err.Full)
        Assert.Equal(CStr(lote + 2), Consulta("SELECT valor FROM variaveis WHERE nome_variavel='idLote'").ToString)
        Assert.Equal("PP", ClienteValor("SELECT string_agg(situacao, '' ORDER BY numero) FROM nfe"))
        Assert.Equal("NFeDados", frm.txtDebugTrigger.Text)
        Assert.Equal("XML gerado com sucesso, porém não enviado.", frm.txtDebugMensagem.Text)
        Assert.Contains("<enviNFe", frm.txtDebugXMLAtual.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub NFe_recusada_pelo_schema_roda_on_validate_error_com_repro_if()
        ' Note 101 gets a dest_nome of 'X', which schema validation is expected to reject at
        ' xNome; the error row records code 6, the XPath value and the branch "schema", and no
        ' NF-e file is written.
        Dim frm = Preparar("UPDATE nfe SET dest_nome = 'X' WHERE numero = 101; UPDATE nfe SET situacao = 'A' WHERE numero = 102;")
        Processar(frm, atualizar:=True)
        Assert.Empty(Arquivos("*-nfe.xml"))
        Assert.Equal("E|6|Erro ao validar o XML [NFeDados]|X|schema", ClienteValor("SELECT situacao || '|' || erro_cod || '|' || erro_msg || '|' || xpath || '|' || ramo FROM nfe WHERE numero = 101"))
        Assert.Equal("6", frm.txtDebugCodErro.Text)
        Assert.Contains("xNome", frm.txtDebugExMensagem.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Cancelamento_inutilizacao_evento_e_consultas_montam_pedidos_validos()
        Const CHAVE As String = "35261211222333000181550010000001011000007077"
        ' Each request row names its trigger in braces; NFeStatus has no key, so its request file
        ' is found by pattern.
        Dim frm = Preparar("UPDATE nfe SET situacao = 'A'; INSERT INTO pedidos VALUES ('{NFeCancela}', '" & CHAVE & "', '135260000000001', NULL, NULL), " &
                           "('{NFeInutiliza}', '', NULL, NULL, 201), ('{NFeRecepcaoEvento}', '" & CHAVE & "', NULL, NULL, NULL), ('{NFeStatus}', '', NULL, NULL, NULL), " &
                           "('{NFeConsultaChave}', '" & CHAVE & "', NULL, NULL, NULL), ('{NFeConsultaCadastro}', '99888777000166', NULL, NULL, NULL);")
        Processar(frm)
        ' Each request file is paired with the schema it must satisfy; the cancellation,
        ' inutilization and CCe files must also carry a valid signature.
        Dim pedidos As New Dictionary(Of String, String) From {
            {CHAVE & "-ped-can.xml", "cancNFe_v2.00.xsd"}, {"3526112223330001815500100000020100000020 5".Replace(" ", "") & "-ped-inu.xml", "inutNFe_v2.00.xsd"},
            {CHAVE & "-cce.xml", "CCe_v1.00.xsd"}, {CHAVE & "-env-lot-cce.xml", "envCCe_v1.00.xsd"}, {CHAVE & "-ped-sit.xml", "consSitNFe_v2.00.xsd"},
            {"99888777000166-cons-cad.xml", "consCad_v2.00.xsd"}, {Arquivos("*-ped-sta.xml").Single, "consStatServ_v2.00.xsd"}}
        For Each pedido In pedidos
            Dim arquivo As String = Path.Combine(strRepositorio, Format(Now, "yyyyMM"), pedido.Key)
            Assert.True(Valido(arquivo, pedido.Value), pedido.Key & ": " & ValidaXML.Err.Full)
            If pedido.Key Like "*-ped-can.xml" OrElse pedido.Key Like "*-ped-inu.xml" OrElse pedido.Key Like "*-cce.xml" Then Assert.True(Assinado(Carregar(arquivo)), pedido.Key)
        Next
        Assert.Equal("ID110110" & CHAVE & "01", Carregar(Arquivos("*-env-lot-cce.xml").Single).GetElementsByTagName("infEvento")(0).Attributes("Id").Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Em_producao_emitente_nao_registrado_e_recusado_e_nada_e_enviado()
        ' Note 101 goes to production with the production environment selected; because the
        ' emitter is not registered, the engine marks it X with 3.2 and sends nothing, so no -rec
        ' files appear.
        Dim frm = Preparar("UPDATE nfe SET tpamb = 1 WHERE numero = 101; UPDATE nfe SET situacao = 'A' WHERE numero = 102;")
        frm.cmbAmbiente.Buscar = "1"
        Processar(frm, enviar:=True, atualizar:=True)
        Assert.Equal("X|3.2|O RePro não está registrado para emitente [11222333000181].", ClienteValor("SELECT situacao || '|' || erro_cod || '|' || erro_msg FROM nfe WHERE numero = 101"))
        Assert.Empty(Arquivos("*-rec.xml"))
        Assert.Equal("3.2", frm.txtDebugCodErro.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Regras_modulo11_repro_if_e_tokens_do_SQL_pos_gatilho()
        AbrirBase()
        ' The private static CalculaModulo11 must agree with the local Modulo11: "123" gives "6"
        ' and "0" gives "0".
        Dim mod11 = GetType(angNFeXMLGen).GetMethod("CalculaModulo11", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Assert.Equal("6", mod11.Invoke(Nothing, {"123"}))
        Assert.Equal("0", mod11.Invoke(Nothing, {"0"}))

        Dim motor As New angNFeXMLGen With {.ExecRotinas = False}
        motor.LoadConfigsFunctions()
        ' The text before the first condition is kept; "UPDATE b" is dropped because its condition
        ' is false; "UPDATE c" is kept because its condition is true; and "UPDATE d" under else is
        ' dropped because an earlier condition held. The kept statements land in the private
        ' strTriggerDMLs, one per line.
        Privado(motor, "ReproIF", "UPDATE a repro.if(1 > 2) UPDATE b repro.if('x' = 'x') UPDATE c repro.if(else) UPDATE d", "teste")
        Dim dmls As String = GetType(angNFeXMLGen).GetField("strTriggerDMLs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(motor)
        Assert.Equal({"UPDATE a", "UPDATE c"}, dmls.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim))
        ' An else with no condition before it throws; through reflection it arrives wrapped in
        ' TargetInvocationException.
        Dim erro = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Privado(motor, "ReproIF", "x repro.if(else) y", "teste"))
        Assert.Contains("repro.if(else) não pode vir antes", erro.InnerException.Message)

        ' Setting the private static protXML makes the {protocolo} token resolve to "<nfeProc/>".
        GetType(angNFeXMLGen).GetField("protXML", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, "<nfeProc/>")
        Dim xml As String = "<NFe xmlns=""http://www.portalfiscal.inf.br/nfe""><infNFe Id=""NFe1""><x>d'a</x></infNFe></NFe>"
        ' Tokens resolve as follows: {xml} is the whole XML, and an XPath gives the node's value,
        ' both with single quotes doubled (d'a becomes d''a); {protocolo} gives protXML; an
        ' unknown name gives {ComandoNaoListado:...}; and a missing path gives
        ' {XPathNotFound:...}.
        Assert.Equal("A='" & xml.Replace("'", "''") & "' B='NFe1' C='d''a' D='<nfeProc/>' E='{ComandoNaoListado:foo}' F='{XPathNotFound:/NFe/y}'",
                     Privado(motor, "XMLtoSQL", "A='{xml}' B='{/NFe/infNFe/@Id}' C='{/NFe/infNFe/x}' D='{protocolo}' E='{foo}' F='{/NFe/y}'", xml))
    End Sub

    ''' <summary>
    ''' The two NF-e, under numbers of their own, sent to the stand-in and their receipts queried:
    ''' their keys, authorised.
    ''' </summary>
    Private Function Autorizar(ByVal frm As frmGatilhosTestes) As String()
        ' A random multiple of 1000 (1000 to 8999000) is added to note numbers in nfe and
        ' nfe_itens so each run sends numbers not used before. The first Processar sends, the
        ' queued NFeConsulta rows query each receipt, and the pedidos table is cleared before the
        ' keys are returned in note order.
        Dim d As Integer = New Random().Next(1, 9000) * 1000
        Cliente("UPDATE nfe SET numero = numero + " & d & "; UPDATE nfe_itens SET numero = numero + " & d & ";")
        Processar(frm, enviar:=True, atualizar:=True)
        Cliente("INSERT INTO pedidos (gatilho, recibo, numero) SELECT '{NFeConsulta}', recibo, numero FROM nfe WHERE recibo IS NOT NULL")
        Processar(frm, enviar:=True, atualizar:=True)
        Cliente("DELETE FROM pedidos")
        Return ClienteValor("SELECT string_agg(chave, ',' ORDER BY numero) FROM nfe").Split(","c)
    End Function

    <Fact>
    Public Sub Status_SEFAZ_e_NFeStatus_recebem_107_do_substituto()
        Dim frm = Preparar("UPDATE nfe SET situacao = 'A'; INSERT INTO pedidos (gatilho) VALUES ('{NFeStatus}');")
        FecharDialogos(Sub() frm.cmdConsultarStatusSefaz.PerformClick())
        Assert.Contains("<cStat>107</cStat>", frm.txtDebugXMLAtual.Text)
        Processar(frm, enviar:=True, atualizar:=True)
        Assert.Equal(2, Arquivos("*-sta.xml").Length)
        Assert.Single(Arquivos("*-ped-sta.xml"))
        ' The processed NFeStatus row is expected to carry gatilho 'status' and retorno 107.
        Assert.Equal("107", ClienteValor("SELECT retorno FROM pedidos WHERE gatilho = 'status'"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub NFeDados_enviado_e_consulta_do_recibo_gravam_recibos_e_procNFe()
        Dim frm = Preparar()
        Dim chaves = Autorizar(frm)
        Dim recibos = ClienteValor("SELECT string_agg(recibo, ',' ORDER BY numero) FROM nfe").Split(","c)
        ' Each lot's -rec.xml must hold an nRec that is among the receipts stored in nfe.
        For Each lote In Arquivos("*-env-lot.xml")
            Dim rec As String = lote.Replace("-env-lot.xml", "-rec.xml")
            Assert.Contains(Carregar(rec).GetElementsByTagName("nRec")(0).InnerText, recibos)
        Next
        For i As Integer = 0 To 1
            Assert.Single(Arquivos(recibos(i) & "-ped-rec.xml"))
            Assert.Single(Arquivos(recibos(i) & "-pro-rec.xml"))
        Next
        Assert.Equal("100,100", ClienteValor("SELECT string_agg(situacao, ',') FROM nfe"))
        ' Each procNFe is written to both the repository and the protocol folder; it must be
        ' rooted at nfeProc, match its key to the infNFe Id and keep a valid signature.
        For Each strPasta In {strRepositorio, strProtocolos}
            Dim procs = Arquivos("*_v2.00_procNFe.xml", strPasta)
            Assert.Equal(2, procs.Length)
            Dim proc = Carregar(procs(0))
            Assert.Equal("nfeProc", proc.DocumentElement.Name)
            Assert.Contains(proc.GetElementsByTagName("chNFe")(0).InnerText, chaves)
            Assert.Equal("NFe" & proc.GetElementsByTagName("chNFe")(0).InnerText, proc.GetElementsByTagName("infNFe")(0).Attributes("Id").Value)
            Assert.True(Assinado(proc))
        Next
        Assert.StartsWith("<?xml", ClienteValor("SELECT protocolo FROM nfe LIMIT 1"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Consulta_por_chave_autorizada_e_desconhecida_e_consulta_externa()
        Dim frm = Preparar()
        Dim chaves = Autorizar(frm)
        Const DESCONHECIDA As String = "35261299999999999999550010000009991000000001"
        ' The unknown key is expected to get 217 and still write a -sit.xml; the external query
        ' writes its request but no -sit.xml.
        Cliente("INSERT INTO pedidos (gatilho, chave) VALUES ('{NFeConsultaChave}', '" & chaves(0) & "'), ('{NFeConsultaChave}', '" & DESCONHECIDA & "'), ('{NFeConsultaChaveExterna}', '" & chaves(1) & "')")
        Processar(frm, enviar:=True, atualizar:=True)
        Assert.Equal("100", ClienteValor("SELECT retorno FROM pedidos WHERE chave = '" & chaves(0) & "'"))
        Assert.Equal("217", ClienteValor("SELECT retorno FROM pedidos WHERE chave = '" & DESCONHECIDA & "'"))
        Assert.Equal("100", Carregar(Arquivos(chaves(0) & "-sit.xml").Single).GetElementsByTagName("cStat")(0).InnerText)
        Assert.Single(Arquivos(DESCONHECIDA & "-sit.xml"))
        Assert.Single(Arquivos(chaves(1) & "-ped-sit.xml"))
        Assert.Empty(Arquivos(chaves(1) & "-sit.xml"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Cancelamento_inutilizacao_evento_e_cadastro_gravam_seus_retornos()
        Dim frm = Preparar()
        Dim chaves = Autorizar(frm)
        ' The protocol number is taken from the stored protocol XML with a regular-expression
        ' substring.
        Dim nProt As String = ClienteValor("SELECT substring(protocolo from '<nProt>([0-9]+)</nProt>') FROM nfe WHERE chave = '" & chaves(0) & "'")
        Cliente("INSERT INTO pedidos (gatilho, chave, protocolo, numero, uf) VALUES ('{NFeCancela}', '" & chaves(0) & "', '" & nProt & "', NULL, 'SP'), " &
                "('{NFeInutiliza}', '', NULL, 300, 'SP'), ('{NFeRecepcaoEvento}', '" & chaves(1) & "', NULL, NULL, 'SP'), " &
                "('{NFeConsultaCadastro}', '99888777000166', NULL, NULL, 'SP'), ('{NFeConsultaCadastro}', '11111111111111', NULL, NULL, 'RJ')")
        Processar(frm, enviar:=True, atualizar:=True)
        Assert.Equal("101", ClienteValor("SELECT retorno FROM pedidos WHERE gatilho = '{NFeCancela}'"))
        Assert.Equal("cancNFe", Carregar(Arquivos("*_v2.00_procCancNFe.xml").Single).DocumentElement.FirstChild.Name)
        Assert.Single(Arquivos(chaves(0) & "-can.xml"))
        Assert.Single(Arquivos("*_v2.00_procCancNFe.xml", strProtocolos))
        Assert.Single(Arquivos("35261122233300018155001000000300000000304-inu.xml"))
        Assert.Equal("inutNFe", Carregar(Arquivos("*_v2.00_procInutNFe.xml").Single).DocumentElement.FirstChild.Name)
        Assert.Equal("135", ClienteValor("SELECT retorno FROM pedidos WHERE gatilho = '{NFeRecepcaoEvento}'"))
        Assert.Single(Arquivos(chaves(1) & "-ret-env-ev.xml"))
        Assert.Equal("evento", Carregar(Arquivos("*_v1.00_procCCeNFe.xml").Single).DocumentElement.FirstChild.Name)
        Assert.Equal("111", ClienteValor("SELECT retorno FROM pedidos WHERE chave = '99888777000166'"))
        Assert.Equal("Cliente Um Ltda", Carregar(Arquivos("99888777000166-ret-cons-cad.xml").Single).GetElementsByTagName("xNome")(0).InnerText)
        ' The RJ request is expected to record 3.99 with the message that this UF has no
        ' consultation webservice.
        Assert.Equal("3.99|A UF de consulta não possui Webservice (NfeConsultaCadastro)", ClienteValor("SELECT retorno FROM pedidos WHERE chave = '11111111111111'"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Sem_o_substituto_o_envio_cai_em_on_send_error()
        ' Every service URL is pointed at port 9, so sending note 101 fails into on_send_error,
        ' with situacao X, code 3, a NfeRecepcao message and no -rec files.
        Dim frm = Preparar("UPDATE nfe SET situacao = 'A' WHERE numero = 102;", "http://127.0.0.1:9/")
        Processar(frm, enviar:=True, atualizar:=True)
        Assert.Equal("X|3", ClienteValor("SELECT situacao || '|' || erro_cod FROM nfe WHERE numero = 101"))
        Assert.StartsWith("Erro no webservice [NfeRecepcao]", ClienteValor("SELECT erro_msg FROM nfe WHERE numero = 101"))
        Assert.Empty(Arquivos("*-rec.xml"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Iniciar_loopings_roda_o_motor_as_vezes_pedidas()
        Dim frm = Preparar("UPDATE nfe SET situacao = 'A'; INSERT INTO pedidos (gatilho) VALUES ('{NFeStatus}');")
        ' A 100 ms timer with 3 loopings; the loop pumps events so the timer can tick on the UI
        ' thread, and stops when the status label reports the limit or after 60 seconds.
        SalvaConfig("nfe.timer", "100")
        frm.txtTimerQtde.Text = "3"
        frm.chkEnviarSEFAZ.Checked = True
        frm.chkExecutaAtualizacoes.Checked = True
        frm.cmdIniciaTimer.PerformClick()
        Dim limite As Date = Now.AddSeconds(60)
        While Not frm.lblStatus.Text.StartsWith("Total de loopings atingido") AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ' After the 3 loopings, three pedidos rows with gatilho 'status' are expected.
        Assert.Equal("3", ClienteValor("SELECT count(*) FROM pedidos WHERE gatilho = 'status'"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub EnviarEmail_manda_o_XML_e_o_DANFE_e_para_sem_modelo()
        AbrirBase()
        ' SMTP is set to a local server on 2526 with no login, SSL or HTML; the subject and body
        ' templates hold {mail.subject} and {mail.body} tokens that the asserted text fills.
        For Each cfg In {({"mail.smtp", "127.0.0.1"}), ({"mail.port", "2526"}), ({"mail.login.username", ""}), ({"mail.ssl", "N"}), ({"mail.html", "N"}),
                         ({"mail.nfe.subject", "NF-e: {mail.subject}"}), ({"mail.nfe.body.text", "Prezado cliente. {mail.body}"}),
                         ({"nfe.danfe.modelo", "DANFE_Retrato.rpt"}), ({"nfe.danfe.logotipo", ""})}
            SalvaConfig(cfg(0), cfg(1))
        Next
        Dim frm = Preparar("UPDATE nfe SET situacao = 'A'; INSERT INTO pedidos (gatilho, protocolo) VALUES ('{EnviarEmail}', '135260000000099');")
        Dim strPasta As String = Path.Combine(strRepositorio, Format(Now, "yyyyMM"))
        Directory.CreateDirectory(strPasta)
        ' The procNFe is copied under the protocol-number name so the EnviarEmail request with
        ' that protocol finds it in this month's folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "procNFe.xml"), Path.Combine(strPasta, "135260000000099_v2.00_procNFe.xml"))
        Dim strCaixa As String = Path.Combine(Pasta(), "caixa")
        ' aiosmtpd's Mailbox handler stores each message as a maildir file under strCaixa; the
        ' 2-second sleep lets it start listening, and Kill in Finally stops it even when an
        ' assertion fails.
        Using smtp As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -c aiosmtpd.handlers.Mailbox " & strCaixa & " -l 127.0.0.1:2526") With {.UseShellExecute = False})
            Try
                Threading.Thread.Sleep(2000)
                Processar(frm, atualizar:=True)
                Assert.Equal("enviado", ClienteValor("SELECT retorno FROM pedidos"))
                ' With a missing layout, the second run must send nothing more, since exactly one
                ' message is expected. It must leave no procNFe PDF in temp and record the 3.1
                ' "model not found" retorno.
                SalvaConfig("nfe.danfe.modelo", "naoexiste.rpt")
                FecharDialogos(Sub() frm.cmdCarregaConfigs.PerformClick())
                Processar(frm, atualizar:=True)
            Finally
                smtp.Kill()
            End Try
        End Using
        Dim mensagem As String = File.ReadAllText(Directory.GetFiles(Path.Combine(strCaixa, "new")).Single)
        For Each trecho In {"Subject: NF-e: Nota 135260000000099", "To: cliente@localhost", "Prezado cliente. Obrigado pela compra.", "135260000000099_v2.00_procNFe.xml", "135260000000099_v2.00_procNFe.pdf"}
            Assert.Contains(trecho, mensagem)
        Next
        Assert.Empty(Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "temp"), "*procNFe.pdf"))
        Assert.StartsWith("3.1|Modelo de DANFE não foi encontrado", ClienteValor("SELECT retorno FROM pedidos"))
        frm.Close()
    End Sub
End Class
