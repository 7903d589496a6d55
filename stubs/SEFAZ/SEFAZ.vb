Imports System.Net
Imports System.Security.Cryptography.Xml
Imports <xmlns="http://www.portalfiscal.inf.br/nfe">
Imports <xmlns:soap="http://www.w3.org/2003/05/soap-envelope">

' Stand-in for the tax authority's (SEFAZ) NF-e 2.00 web services, for tries and tests on this
' machine. It serves the eight SOAP 1.2 operations that RePro's proxies call, one URL per service
' (http://127.0.0.1:<port>/<service>, e.g. /NfeStatusServico2), and answers each from its request:
' the batches received, the NF-e authorised and cancelled and the sequence numbers are kept as files
' in the state folder; the taxpayers come from Cadastro.xml beside the exe.
' Usage: mono SEFAZ.exe [port, 8085] [state folder, <temp>/sefaz]
Module SEFAZ
    Private Const VERAPLIC As String = "SEFAZ-STANDIN"
    Private ReadOnly OPERACOES As New Dictionary(Of String, String) From {
        {"NfeStatusServico2", "nfeStatusServicoNF2"}, {"NfeRecepcao2", "nfeRecepcaoLote2"}, {"NfeRetRecepcao2", "nfeRetRecepcao2"},
        {"NfeConsulta2", "nfeConsultaNF2"}, {"NfeCancelamento2", "nfeCancelamentoNF2"}, {"NfeInutilizacao2", "nfeInutilizacaoNF2"},
        {"RecepcaoEvento", "nfeRecepcaoEvento"}, {"CadConsultaCadastro2", "consultaCadastro2"}}
    Private strPasta As String

    Sub Main(ByVal args() As String)
        Dim porta As String = If(args.Length > 0, args(0), "8085")
        strPasta = If(args.Length > 1, args(1), Path.Combine(Path.GetTempPath, "sefaz"))
        For Each pasta In {"lotes", "notas", "canceladas"}
            Directory.CreateDirectory(Path.Combine(strPasta, pasta))
        Next
        Dim http As New HttpListener
        http.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        http.Start()
        Console.WriteLine("SEFAZ em http://127.0.0.1:" & porta & "/, estado em " & strPasta)
        Do
            Dim ctx As HttpListenerContext = http.GetContext()
            Dim resposta As XElement
            Try
                resposta = Responder(ctx.Request)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
                resposta = <soap:Envelope><soap:Body><soap:Fault><soap:Code><soap:Value>soap:Receiver</soap:Value></soap:Code>
                               <soap:Reason><soap:Text xml:lang="pt"><%= ex.Message %></soap:Text></soap:Reason></soap:Fault></soap:Body></soap:Envelope>
            End Try
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(resposta.ToString(SaveOptions.DisableFormatting))
            ctx.Response.ContentType = "application/soap+xml; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' The reply envelope to one request: the service comes from the URL, the answer from the
    ''' request document inside nfeDadosMsg.
    ''' </summary>
    Private Function Responder(ByVal req As HttpListenerRequest) As XElement
        Dim servico As String = req.Url.AbsolutePath.Trim("/"c)
        If Not OPERACOES.ContainsKey(servico) Then Throw New Exception("Serviço desconhecido: " & servico)
        Dim envelope As XElement
        Using leitor As New StreamReader(req.InputStream, Text.Encoding.UTF8)
            envelope = XElement.Parse(leitor.ReadToEnd)
        End Using
        Dim cabecalho = envelope.Descendants.FirstOrDefault(Function(e) e.Name.LocalName = "nfeCabecMsg")
        Dim cUF As String = If(cabecalho Is Nothing, "", cabecalho.Elements.Where(Function(e) e.Name.LocalName = "cUF").Select(Function(e) e.Value).FirstOrDefault)
        Dim pedido As XElement = envelope.<soap:Body>.Elements.First.Elements.First

        Dim retorno As XElement
        Select Case pedido.Name.LocalName
            Case "consStatServ" : retorno = Status(pedido)
            Case "enviNFe" : retorno = RecepcaoLote(pedido, cUF)
            Case "consReciNFe" : retorno = ConsultaRecibo(pedido, cUF)
            Case "consSitNFe" : retorno = ConsultaChave(pedido, cUF)
            Case "cancNFe" : retorno = Cancelamento(pedido, cUF)
            Case "inutNFe" : retorno = Inutilizacao(pedido)
            Case "envEvento" : retorno = RecepcaoEvento(pedido)
            Case "ConsCad" : retorno = ConsultaCadastro(pedido, cUF)
            Case Else : Throw New Exception("Mensagem não reconhecida: " & pedido.Name.LocalName)
        End Select

        Dim ns As XNamespace = "http://www.portalfiscal.inf.br/nfe/wsdl/" & servico
        Return <soap:Envelope>
                   <soap:Header><%= New XElement(ns + "nfeCabecMsg", New XElement(ns + "cUF", cUF), New XElement(ns + "versaoDados", pedido.@versao)) %></soap:Header>
                   <soap:Body><%= New XElement(ns + (OPERACOES(servico) & "Result"), retorno) %></soap:Body>
               </soap:Envelope>
    End Function

    Private Function Agora() As String
        Return Now.ToString("yyyy-MM-ddTHH:mm:ss")
    End Function

    ''' <summary>
    ''' The next number of a sequence kept in the state folder (receipts, protocols).
    ''' </summary>
    Private Function Proximo(ByVal sequencia As String) As Long
        Dim arquivo As String = Path.Combine(strPasta, sequencia & ".seq")
        Dim valor As Long = If(File.Exists(arquivo), CLng(File.ReadAllText(arquivo)), 0) + 1
        File.WriteAllText(arquivo, valor.ToString)
        Return valor
    End Function

    Private Function Protocolo(ByVal cUF As String) As String
        Return "1" & cUF.PadLeft(2, "0"c) & Now.ToString("yy") & Proximo("protocolo").ToString("0000000000")
    End Function

    Private Function Arquivo(ByVal pasta As String, ByVal nome As String) As String
        Return Path.Combine(strPasta, pasta, nome & ".xml")
    End Function

    ''' <summary>
    ''' Every query answers 107, service in operation, with tMed 1 whatever the request holds,
    ''' whereas the authority's service can also report that it is stopped.
    ''' </summary>
    Private Function Status(ByVal p As XElement) As XElement
        Return <retConsStatServ versao="2.00"><tpAmb><%= p.<tpAmb>.Value %></tpAmb><verAplic><%= VERAPLIC %></verAplic><cStat>107</cStat>
                   <xMotivo>Servico em Operacao</xMotivo><cUF><%= p.<cUF>.Value %></cUF><dhRecbto><%= Agora() %></dhRecbto><tMed>1</tMed></retConsStatServ>
    End Function

    ''' <summary>
    ''' Takes the batch and decides each NF-e at once (kept with the batch for the receipt query):
    ''' authorised when its signature verifies, rejected when it doesn't.
    ''' </summary>
    Private Function RecepcaoLote(ByVal p As XElement, ByVal cUF As String) As XElement
        Dim nRec As String = cUF.PadLeft(2, "0"c) & Proximo("recibo").ToString("0000000000000")
        Dim dh As String = Agora()
        Dim tpAmb As String = p...<tpAmb>.First.Value
        Dim lote = <lote><%= From nfe In p.<NFe> Select Autorizar(nfe, cUF, tpAmb, dh) %></lote>
        lote.Save(Arquivo("lotes", nRec))
        Return <retEnviNFe versao="2.00"><tpAmb><%= tpAmb %></tpAmb><verAplic><%= VERAPLIC %></verAplic><cStat>103</cStat><xMotivo>Lote recebido com sucesso</xMotivo>
                   <cUF><%= cUF %></cUF><infRec><nRec><%= nRec %></nRec><dhRecbto><%= dh %></dhRecbto><tMed>1</tMed></infRec></retEnviNFe>
    End Function

    ''' <summary>
    ''' Only the XML signature is checked, against the key carried in its own Signature element. The
    ''' authority's service also validates the schema and the signer's certificate, and it rejects a
    ''' key that is already authorised as a duplicate. Here a resent NF-e is authorised again under
    ''' a new protocol, and its file in notas is overwritten.
    ''' </summary>
    Private Function Autorizar(ByVal nfe As XElement, ByVal cUF As String, ByVal tpAmb As String, ByVal dh As String) As XElement
        Dim chave As String = nfe.<infNFe>.@Id.Substring(3)
        Dim xDoc As New XmlDocument With {.PreserveWhitespace = True}
        xDoc.LoadXml(nfe.ToString(SaveOptions.DisableFormatting))
        Dim assinatura = xDoc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)
        Dim valida As Boolean = False
        Dim digVal As String = ""
        If assinatura.Count > 0 Then
            Dim signed As New SignedXml(xDoc)
            signed.LoadXml(CType(assinatura(0), XmlElement))
            valida = signed.CheckSignature()
            digVal = xDoc.GetElementsByTagName("DigestValue", SignedXml.XmlDsigNamespaceUrl)(0).InnerText
        End If
        If Not valida Then
            Return <protNFe versao="2.00"><infProt><tpAmb><%= tpAmb %></tpAmb><verAplic><%= VERAPLIC %></verAplic><chNFe><%= chave %></chNFe>
                       <dhRecbto><%= dh %></dhRecbto><cStat>297</cStat><xMotivo>Rejeicao: Assinatura difere do calculado</xMotivo></infProt></protNFe>
        End If
        Dim prot = <protNFe versao="2.00"><infProt><tpAmb><%= tpAmb %></tpAmb><verAplic><%= VERAPLIC %></verAplic><chNFe><%= chave %></chNFe>
                       <dhRecbto><%= dh %></dhRecbto><nProt><%= Protocolo(cUF) %></nProt><digVal><%= digVal %></digVal><cStat>100</cStat>
                       <xMotivo>Autorizado o uso da NF-e</xMotivo></infProt></protNFe>
        prot.Save(Arquivo("notas", chave))
        Return prot
    End Function

    Private Function ConsultaRecibo(ByVal p As XElement, ByVal cUF As String) As XElement
        Dim nRec As String = p.<nRec>.Value
        Dim cabeca = <x><tpAmb><%= p.<tpAmb>.Value %></tpAmb><verAplic><%= VERAPLIC %></verAplic><nRec><%= nRec %></nRec></x>
        If Not File.Exists(Arquivo("lotes", nRec)) Then
            Return <retConsReciNFe versao="2.00"><%= cabeca.Elements %><cStat>106</cStat><xMotivo>Rejeicao: Lote nao localizado</xMotivo><cUF><%= cUF %></cUF></retConsReciNFe>
        End If
        Return <retConsReciNFe versao="2.00"><%= cabeca.Elements %><cStat>104</cStat><xMotivo>Lote processado</xMotivo><cUF><%= cUF %></cUF>
                   <%= XElement.Load(Arquivo("lotes", nRec)).Elements %></retConsReciNFe>
    End Function

    Private Function ConsultaChave(ByVal p As XElement, ByVal cUF As String) As XElement
        Dim chave As String = p.<chNFe>.Value
        Dim cabeca = <x><tpAmb><%= p.<tpAmb>.Value %></tpAmb><verAplic><%= VERAPLIC %></verAplic></x>
        If Not File.Exists(Arquivo("notas", chave)) Then
            Return <retConsSitNFe versao="2.00"><%= cabeca.Elements %><cStat>217</cStat><xMotivo>Rejeicao: NF-e nao consta na base de dados da SEFAZ</xMotivo>
                       <cUF><%= cUF %></cUF><chNFe><%= chave %></chNFe></retConsSitNFe>
        End If
        Dim cancelada As Boolean = File.Exists(Arquivo("canceladas", chave))
        Return <retConsSitNFe versao="2.00"><%= cabeca.Elements %><cStat><%= If(cancelada, "101", "100") %></cStat>
                   <xMotivo><%= If(cancelada, "Cancelamento de NF-e homologado", "Autorizado o uso da NF-e") %></xMotivo><cUF><%= cUF %></cUF><chNFe><%= chave %></chNFe>
                   <%= XElement.Load(Arquivo("notas", chave)) %><%= If(cancelada, XElement.Load(Arquivo("canceladas", chave)), Nothing) %></retConsSitNFe>
    End Function

    ''' <summary>
    ''' Only two things are checked: that the NF-e is on file and that it was not cancelled before.
    ''' The request's signature and the time limit for cancelling are not looked at, though the
    ''' authority's service enforces both.
    ''' </summary>
    Private Function Cancelamento(ByVal p As XElement, ByVal cUF As String) As XElement
        Dim inf As XElement = p.<infCanc>.First
        Dim chave As String = inf.<chNFe>.Value
        Dim cStat As String = "101", xMotivo As String = "Cancelamento de NF-e homologado"
        If Not File.Exists(Arquivo("notas", chave)) Then
            cStat = "217" : xMotivo = "Rejeicao: NF-e nao consta na base de dados da SEFAZ"
        ElseIf File.Exists(Arquivo("canceladas", chave)) Then
            cStat = "218" : xMotivo = "Rejeicao: NF-e ja esta cancelada na base de dados da SEFAZ"
        End If
        Dim nProt As String = If(cStat = "101", Protocolo(cUF), "")
        Dim ret = <retCancNFe versao="2.00"><infCanc Id=<%= "ID" & nProt %>><tpAmb><%= inf.<tpAmb>.Value %></tpAmb><verAplic><%= VERAPLIC %></verAplic>
                      <cStat><%= cStat %></cStat><xMotivo><%= xMotivo %></xMotivo><cUF><%= cUF %></cUF><chNFe><%= chave %></chNFe>
                      <dhRecbto><%= Agora() %></dhRecbto><%= If(cStat = "101", <nProt><%= nProt %></nProt>, Nothing) %></infCanc></retCancNFe>
        If cStat = "101" Then ret.Save(Arquivo("canceladas", chave))
        Return ret
    End Function

    ''' <summary>
    ''' Every range is homologated (102) with nothing checked and nothing stored. The same numbers
    ''' can therefore be voided twice, or voided after an NF-e with them was authorised, both of
    ''' which the authority's service rejects.
    ''' </summary>
    Private Function Inutilizacao(ByVal p As XElement) As XElement
        Dim inf As XElement = p.<infInut>.First
        Return <retInutNFe versao="2.00"><infInut><tpAmb><%= inf.<tpAmb>.Value %></tpAmb><verAplic><%= VERAPLIC %></verAplic><cStat>102</cStat>
                   <xMotivo>Inutilizacao de numero homologado</xMotivo><cUF><%= inf.<cUF>.Value %></cUF><ano><%= inf.<ano>.Value %></ano>
                   <CNPJ><%= inf.<CNPJ>.Value %></CNPJ><mod><%= inf.<mod>.Value %></mod><serie><%= inf.<serie>.Value %></serie>
                   <nNFIni><%= inf.<nNFIni>.Value %></nNFIni><nNFFin><%= inf.<nNFFin>.Value %></nNFFin><dhRecbto><%= Agora() %></dhRecbto>
                   <nProt><%= Protocolo(inf.<cUF>.Value) %></nProt></infInut></retInutNFe>
    End Function

    ''' <summary>
    ''' Each event of the batch is registered (135) when its NF-e is authorised here.
    ''' </summary>
    Private Function RecepcaoEvento(ByVal p As XElement) As XElement
        ' Each event answers xEvento Carta de Correcao whatever its tpEvento. No event is stored,
        ' so repeated events and nSeqEvento values are never checked against earlier ones, unlike
        ' in the authority's service.
        Dim primeiro As XElement = p.<evento>.<infEvento>.First
        Return <retEnvEvento versao="1.00"><idLote><%= p.<idLote>.Value %></idLote><tpAmb><%= primeiro.<tpAmb>.Value %></tpAmb><verAplic><%= VERAPLIC %></verAplic>
                   <cOrgao><%= primeiro.<cOrgao>.Value %></cOrgao><cStat>128</cStat><xMotivo>Lote de Evento Processado</xMotivo>
                   <%= From inf In p.<evento>.<infEvento> Let registrado = File.Exists(Arquivo("notas", inf.<chNFe>.Value))
                       Select <retEvento versao="1.00"><infEvento><tpAmb><%= inf.<tpAmb>.Value %></tpAmb><verAplic><%= VERAPLIC %></verAplic><cOrgao><%= inf.<cOrgao>.Value %></cOrgao>
                                  <cStat><%= If(registrado, "135", "217") %></cStat><xMotivo><%= If(registrado, "Evento registrado e vinculado a NF-e", "Rejeicao: NF-e nao consta na base de dados da SEFAZ") %></xMotivo>
                                  <chNFe><%= inf.<chNFe>.Value %></chNFe><tpEvento><%= inf.<tpEvento>.Value %></tpEvento><xEvento>Carta de Correcao</xEvento>
                                  <nSeqEvento><%= inf.<nSeqEvento>.Value %></nSeqEvento><dhRegEvento><%= Agora() %></dhRegEvento>
                                  <%= If(registrado, <nProt><%= Protocolo(inf.<cOrgao>.Value) %></nProt>, Nothing) %></infEvento></retEvento> %></retEnvEvento>
    End Function

    ''' <summary>
    ''' Looks the document (CNPJ, CPF or IE) up in Cadastro.xml for the UF asked.
    ''' </summary>
    Private Function ConsultaCadastro(ByVal p As XElement, ByVal cUF As String) As XElement
        Dim inf As XElement = p.<infCons>.First
        Dim documento As XElement = inf.Elements.First(Function(e) {"CNPJ", "CPF", "IE"}.Contains(e.Name.LocalName))
        Dim achado = XElement.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Cadastro.xml")).Elements("contribuinte").
            FirstOrDefault(Function(c) c.Attribute("UF").Value = inf.<UF>.Value AndAlso CStr(c.Attribute(documento.Name.LocalName)) = documento.Value)
        Return <retConsCad versao="2.00"><infCons><verAplic><%= VERAPLIC %></verAplic><cStat><%= If(achado Is Nothing, "112", "111") %></cStat>
                   <xMotivo><%= If(achado Is Nothing, "Rejeicao: Contribuinte nao cadastrado", "Consulta cadastro com uma ocorrencia") %></xMotivo>
                   <UF><%= inf.<UF>.Value %></UF><%= New XElement(documento.Name, documento.Value) %><dhCons><%= Agora() %></dhCons><cUF><%= cUF %></cUF>
                   <%= If(achado Is Nothing, Nothing, <infCad><IE><%= achado.@IE %></IE><CNPJ><%= achado.@CNPJ %></CNPJ><UF><%= achado.@UF %></UF>
                                                          <cSit><%= achado.@cSit %></cSit><xNome><%= achado.@xNome %></xNome></infCad>) %></infCons></retConsCad>
    End Function

End Module
