Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml

''' <summary>
''' A test certificate made with openssl, and NF-e files signed with it.
''' </summary>
Public Module Certificado
    ''' <summary>
    ''' Holds the certificate built with the default 30-day validity. Certificates with any other
    ''' validity are built fresh on each call and never stored here.
    ''' </summary>
    Private certTeste As X509Certificate2

    Public Function Pasta() As String
        ' Each call creates a new empty folder under the temporary path with a GUID in its name.
        ' This keeps the files of separate tests and separate certificate builds apart.
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "RePro-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strPasta)
        Return strPasta
    End Function

    Public Function CertificadoTeste(Optional ByVal dias As Integer = 30) As X509Certificate2
        ' Only the default validity is served from the cache. A call with, say, dias = 1 runs
        ' openssl again and returns a new certificate.
        If certTeste IsNot Nothing AndAlso dias = 30 Then Return certTeste
        Dim strPasta As String = Pasta()
        Dim strPfx As String = Path.Combine(strPasta, "c.pfx")
        ' Builds a self-signed RSA 2048 certificate with an unencrypted key. The random
        ' eight-character suffix on the CN gives each built certificate its own subject, which
        ' ClienteTests compares with the form's certificate name.
        Executar("openssl", "req -x509 -newkey rsa:2048 -nodes -keyout k.pem -out c.pem -subj ""/CN=Empresa Teste " & Guid.NewGuid.ToString("N").Substring(0, 8) & """ -days " & dias & " -addext keyUsage=digitalSignature", strPasta)
        ' Writes the PKCS#12 with SHA1-3DES key and certificate encryption and a SHA1 MAC. Its
        ' export password must match the one given to X509Certificate2 on the next line.
        Executar("openssl", "pkcs12 -export -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -in c.pem -inkey k.pem -out c.pfx -passout pass:teste", strPasta)
        ' Exportable is needed because InstalarNoRepositorio copies the private key with
        ' ExportParameters(True).
        Dim cert As New X509Certificate2(strPfx, "teste", X509KeyStorageFlags.Exportable Or X509KeyStorageFlags.PersistKeySet)
        If dias = 30 Then certTeste = cert
        Return cert
    End Function

    ''' <summary>
    ''' Puts the certificate with its private key into the current user's personal store (Mono's
    ''' store keeps the key only when the certificate comes in through Mono.Security).
    ''' </summary>
    Public Sub InstalarNoRepositorio(ByVal cert As X509Certificate2)
        Dim monoSecurity = Reflection.Assembly.Load("Mono.Security, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756")
        ' Mono.Security is reached through reflection and late binding, since monoCert is typed
        ' Object. No compile-time reference to that assembly is needed.
        Dim monoCert As Object = Activator.CreateInstance(monoSecurity.GetType("Mono.Security.X509.X509Certificate"), cert.RawData)
        Dim rsa As New Security.Cryptography.RSACryptoServiceProvider
        ' Copies the private key into a new RSACryptoServiceProvider. This only works for a
        ' certificate loaded with an exportable key, as CertificadoTeste loads it.
        rsa.ImportParameters(CType(cert.PrivateKey, Security.Cryptography.RSA).ExportParameters(True))
        monoCert.RSA = rsa
        monoSecurity.GetType("Mono.Security.X509.X509StoreManager").GetProperty("CurrentUser").GetValue(Nothing).Personal.Import(monoCert)
    End Sub

    ''' <summary>
    ''' Runs the program in the folder and returns what it writes.
    ''' </summary>
    Public Function Executar(ByVal programa As String, ByVal args As String, ByVal pasta As String) As String
        Dim psi As New ProcessStartInfo(programa, args) With {.WorkingDirectory = pasta, .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            ' Standard output is read asynchronously while standard error is drained on this
            ' thread. Neither pipe can then fill up and block the child before it exits.
            Dim saida = p.StandardOutput.ReadToEndAsync()
            p.StandardError.ReadToEnd()
            p.WaitForExit()
            ' A nonzero exit code raises an exception whose message is the command line. The error
            ' text read above is dropped.
            If p.ExitCode <> 0 Then Throw New Exception(programa & " " & args)
            Return saida.Result
        End Using
    End Function

    ''' <summary>
    ''' Writes an NFe whose infNFe is signed (enveloped signature, certificate in KeyInfo).
    ''' </summary>
    Public Sub GravarNFeAssinada(ByVal arquivo As String, ByVal nNF As String, Optional ByVal adulterar As Boolean = False)
        Dim doc As New XmlDocument
        ' Builds a minimal NFe around the given nNF. The infNFe Id attribute is what the Reference
        ' below points to, so the two strings must stay identical.
        doc.LoadXml("<NFe xmlns=""http://www.portalfiscal.inf.br/nfe""><infNFe Id=""NFe35000000000000000000550010000000011000000010"" versao=""2.00""><ide><nNF>" & nNF & "</nNF><natOp>Venda de produção</natOp></ide></infNFe></NFe>")
        ' CertificadoTeste() returns the cached 30-day certificate here and again for KeyInfo. The
        ' signing key and the certificate placed in KeyInfo are therefore the same pair.
        Dim signed As New SignedXml(doc) With {.SigningKey = CertificadoTeste().PrivateKey}
        Dim ref As New Reference("#NFe35000000000000000000550010000000011000000010")
        ' The enveloped transform leaves the Signature element, which ends up inside NFe, out of
        ' the digest. C14N then canonicalizes the referenced content.
        ref.AddTransform(New XmlDsigEnvelopedSignatureTransform())
        ref.AddTransform(New XmlDsigC14NTransform())
        signed.AddReference(ref)
        Dim info As New KeyInfo
        info.AddClause(New KeyInfoX509Data(CertificadoTeste()))
        signed.KeyInfo = info
        signed.ComputeSignature()
        ' The Signature is appended as the last child of NFe, beside infNFe.
        doc.DocumentElement.AppendChild(doc.ImportNode(signed.GetXml(), True))
        Dim xml As String = doc.OuterXml
        ' Tampering is applied to the text after signing. For example, nNF 1 becomes 91, so the
        ' digest no longer matches the written content.
        If adulterar Then xml = xml.Replace("<nNF>" & nNF & "<", "<nNF>9" & nNF & "<")
        File.WriteAllText(arquivo, xml)
    End Sub
End Module
