Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports RePro

''' <summary>
''' The engine as Gatilhos Testes drives it: "Inicia Configs.", then "Inicia Processo" over the
''' client database in PostgreSQL (Cliente.sql) with the triggers of Gatilhos.sql.
''' </summary>
Public Class MotorTests
    Private Shared blnGatilhos As Boolean
    Private strRepositorio As String

    Private Sub Cliente(ByVal sql As String)
        Dim cn As New ADODB.Connection
        cn.ConnectionString = strConnString
        cn.Open()
        cn.Execute(sql)
        cn.Close()
    End Sub

    Private Function ClienteValor(ByVal sql As String) As String
        Dim cn As New ADODB.Connection, rs As New ADODB.Recordset
        cn.ConnectionString = strConnString
        cn.Open()
        rs.Open(sql, cn)
        ClienteValor = rs.Fields(0).Value.ToString
        cn.Close()
    End Function

    ''' <summary>
    ''' Client tables and triggers in place, the test certificate chosen, Gatilhos Testes open with
    ''' its settings loaded.
    ''' </summary>
    Private Function Preparar(Optional ByVal pedidos As String = "") As frmGatilhosTestes
        AbrirBase()
        Dim cert = CertificadoTeste()
        InstalarNoRepositorio(cert)
        SalvaConfig("conn.string", "Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=repro;Uid=repro;Pwd=[DB.Password]")
        SalvaConfig("conn.senha", New ClsCrypto().Cifra("repro"))
        SalvaConfig("certificado.nome", cert.Subject)
        strRepositorio = Pasta()
        SalvaConfig("caminhos.repositorio", strRepositorio)
        SalvaConfig("caminhos.protocolos", Pasta())
        PegaConexaoCliente()
        If Not blnGatilhos Then mySQLite.Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Gatilhos.sql")))
        blnGatilhos = True
        Cliente(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Cliente.sql")) & pedidos)
        Dim frm As New frmGatilhosTestes
        frm.MdiParent = Principal()
        frm.Show()
        FecharDialogos(Sub() frm.cmdCarregaConfigs.PerformClick())
        Assert.Equal("Novas configurações carregadas com sucesso!", Mensagens(0))
        Return frm
    End Function

    Private Sub Processar(ByVal frm As frmGatilhosTestes, Optional ByVal enviar As Boolean = False, Optional ByVal atualizar As Boolean = False)
        frm.chkEnviarSEFAZ.Checked = enviar
        frm.chkExecutaAtualizacoes.Checked = atualizar
        FecharDialogos(Sub() frm.cmdIniciaProcesso.PerformClick())
    End Sub

    Private Function Arquivos(ByVal padrao As String) As String()
        Return Directory.GetFiles(Path.Combine(strRepositorio, Format(Now, "yyyyMM")), padrao).OrderBy(Function(a) a).ToArray
    End Function

    Private Function Carregar(ByVal arquivo As String) As XmlDocument
        Dim xDoc As New XmlDocument With {.PreserveWhitespace = True}
        xDoc.Load(arquivo)
        Return xDoc
    End Function

    Private Function Assinado(ByVal xDoc As XmlDocument) As Boolean
        Dim signed As New SignedXml(xDoc)
        signed.LoadXml(CType(xDoc.GetElementsByTagName("Signature", "http://www.w3.org/2000/09/xmldsig#")(0), XmlElement))
        Return signed.CheckSignature(CertificadoTeste(), True)
    End Function

    Private Function Valido(ByVal arquivo As String, ByVal schema As String) As Boolean
        ValidaXML.xmlns = "http://www.portalfiscal.inf.br/nfe"
        ValidaXML.Run(arquivo, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schemas", schema))
        Return ValidaXML.Valido
    End Function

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
        Dim lote As Integer = CInt(Consulta("SELECT valor FROM variaveis WHERE nome_variavel='idLote'"))
        Processar(frm)
        Dim nfes = Arquivos("*-nfe.xml")
        Assert.Equal(2, nfes.Length)
        For Each arquivo In nfes
            Dim xDoc = Carregar(arquivo)
            Dim ide As XmlNode = xDoc.GetElementsByTagName("ide")(0)
            Dim chave As String = "35" & Format(CDate(ide("dEmi").InnerText), "yyMM") & "11222333000181550" & "01" & Format(CInt(ide("nNF").InnerText), "000000000") & "1" & ide("cNF").InnerText
            chave &= Modulo11(chave)
            Assert.Equal(chave & "-nfe.xml", Path.GetFileName(arquivo))
            Assert.Equal("NFe" & chave, xDoc.GetElementsByTagName("infNFe")(0).Attributes("Id").Value)
            Assert.Equal(chave.Substring(43), ide("cDV").InnerText)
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
End Class
