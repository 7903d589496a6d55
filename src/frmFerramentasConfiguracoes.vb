' A settings form that reads the stored configuration into its controls, checks it, and writes it
' back. On load it fills the choice lists, from fixed pairs or from rows of the ufs and danfes
' tables, before PegaConfiguracoes copies each key from BuscaConfig into the controls. After that,
' MostraDadosCertificadoAdicionais finds the named certificate in the current user's personal
' store. The toolbar's "GR" tag runs GravarDados, which checks the required fields in tab order
' and, only if every check passes, writes every control through SalvaConfig; the "LD" tag reloads
' the stored values and drops unsaved edits. Loading and saving both rebuild the shared
' strConnString by putting the plain password into the "[DB.Password]" placeholder. Two buttons
' test the database connection and the mail settings using the values on screen, without saving
' them.
Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates
Imports ADODB

Public Class frmFerramentasConfiguracoes

    ''' <summary>
    ''' The combos are filled before PegaConfiguracoes runs, so the values it assigns through Buscar
    ''' go to lists that already hold their items. The certificate details come last because they
    ''' read txtCertNome, which PegaConfiguracoes has just set.
    ''' </summary>
    Private Sub frmOpcoes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'Combos
            With cmbNFeTpAmb
                .Clear()
                ' Each Add pairs the text shown with the value that is stored; "2" or "1" is what
                ' SalvarConfiguracoes writes under nfe.tpamb.
                .Add("HOMOLOGAÇÃO", "2", "")
                .Add("PRODUÇÃO", "1", "")
            End With

            With cmbNFeUF
                .Clear()
                ' This list leaves out rows whose descricao starts with "#", while cmbNFeUFWS
                ' below lists every row; the two are saved separately as nfe.cuf and nfe.cufws.
                .SQL = "SELECT descricao, cod_uf FROM ufs WHERE descricao NOT LIKE '#%' ORDER BY descricao ASC"
                .Reload()
            End With

            With cmbNFeUFWS
                .Clear()
                .SQL = "SELECT descricao, cod_uf FROM ufs ORDER BY descricao ASC"
                .Reload()
            End With

            With cmbNFeDANFETp
                .Clear()
                .Add("Retrato", "1", "")
                .Add("Paisagem", "2", "")
            End With

            With cmbNFeDANFEMod
                .Clear()
                .SQL = "SELECT descricao, modelo FROM danfes ORDER BY descricao ASC"
                .Reload()
            End With

            With cmbNFeTimer
                .Clear()
                ' Values are milliseconds kept as text, so choosing "10 seg." stores "10000" under
                ' nfe.timer.
                .Add("1 seg.", "1000", "")
                .Add("2 seg.", "2000", "")
                .Add("3 seg.", "3000", "")
                .Add("4 seg.", "4000", "")
                .Add("5 seg.", "5000", "")
                .Add("10 seg.", "10000", "")
                .Add("15 seg.", "15000", "")
                .Add("30 seg.", "30000", "")
                .Add("60 seg.", "60000", "")
            End With

            PegaConfiguracoes()
            MostraDadosCertificadoAdicionais()

        Catch ex As Exception
            ' A failure here is sent to SendError, and the form stays open with whatever was
            ' filled before the exception.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' SelecionarCertificado returns whether a certificate was picked. On True, the Subject of the
    ''' shared NFeCertificado.oCertificado becomes the name used for the store lookup, and the
    ''' details are refreshed. On False the current name and labels stay as they are.
    ''' </summary>
    Private Sub cmdCertificado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCertificado.Click
        Dim c As New NFeCertificado
        Dim x As Boolean = c.SelecionarCertificado

        If x Then
            txtCertNome.Text = NFeCertificado.oCertificado.Subject
            MostraDadosCertificadoAdicionais()
        End If

    End Sub

    ''' <summary>
    ''' The search covers only the CurrentUser personal store and only certificates with
    ''' DigitalSignature key usage whose subject distinguished name equals the trimmed txtCertNome.
    ''' Because validOnly is False, expired or unverifiable certificates are still found. When
    ''' several match, each pass resets strInfoAdic and overwrites the labels, so the last match
    ''' wins; when none match, the report is empty and the labels keep their previous values.
    ''' </summary>
    Private Sub MostraDadosCertificadoAdicionais()
        Try

            Dim certStoreLocation As StoreLocation

            Dim strNomeCert As String = txtCertNome.Text.Trim
            Dim c As New NFeCertificado
            Dim strInfoAdic As String = ""

            ' Default certificate store location 
            certStoreLocation = StoreLocation.CurrentUser

            ' Open the personal certificate store. 
            Dim myX509Store As New X509Store(StoreName.My, certStoreLocation)
            ' OpenExistingOnly does not create a missing store, and a failure to open reaches the
            ' outer Catch blocks. The inner Try makes sure Close runs even when reading a
            ' certificate property throws.
            myX509Store.Open(OpenFlags.OpenExistingOnly)
            Try

            ' Acquire a list of certificates store in X509Store object. 
            Dim myCertificateCollection As X509Certificate2Collection = myX509Store.Certificates
            Dim myCertificateSubCollection As X509Certificate2Collection = _
               myCertificateCollection.Find(X509FindType.FindByKeyUsage, X509KeyUsageFlags.DigitalSignature, False)
            ' The subject search runs on the key-usage subset, so a certificate whose subject
            ' matches but which lacks DigitalSignature is not shown.
            Dim myCertificateSubCollectionName As X509Certificate2Collection = _
               myCertificateSubCollection.Find(X509FindType.FindBySubjectDistinguishedName, strNomeCert, False)

            Dim myCertificate As X509Certificate2
            For Each myCertificate In myCertificateSubCollectionName
                ' For each certificate found in the collection, retrieve the raw certificate data.
                Dim myCertificateData As Byte() = myCertificate.RawData

                ' Display the content type of the chosen cert in the X509Store object.
                strInfoAdic = ("Content Type            : {0}{1}" & X509Certificate2.GetCertContentType(myCertificateData) & vbCrLf)

                ' Display the friendly name in the X509Store object.
                strInfoAdic &= ("Friendly Name           : {0}{1}" & myCertificate.FriendlyName & vbCrLf)
                ' Show cert is Verified?
                strInfoAdic &= ("Certificate Verified?   : {0}{1}" & myCertificate.Verify() & vbCrLf)
                ' Get Simple Name
                strInfoAdic &= ("Simple Name             : {0}{1}" & myCertificate.GetNameInfo(X509NameType.SimpleName, True) & vbCrLf)
                ' Display the signature algorithm
                strInfoAdic &= ("Signature Algorithm     : {0}{1}" & myCertificate.SignatureAlgorithm.FriendlyName & vbCrLf)
                ' Reading PrivateKey requires a certificate that holds one. Any exception here
                ' is caught below and reported.
                strInfoAdic &= ("Private Key             : {0}{1}" & myCertificate.PrivateKey.ToString & vbCrLf)
                ' Passing False to ToXmlString exports only the public parameters of the key, so
                ' no private key material goes into the report text.
                strInfoAdic &= ("Private Key             : {0}{1}" & myCertificate.PrivateKey.ToXmlString(False) & vbCrLf)
                strInfoAdic &= ("Public Key              : {0}{1}" & myCertificate.PublicKey.Key.ToXmlString(False) & vbCrLf)
                strInfoAdic &= ("Certificate Archived?   : {0}{1}" & myCertificate.Archived & vbCrLf)
                strInfoAdic &= ("Length of Raw Data      : {0}{1}" & myCertificate.RawData.Length & vbCrLf)
                strInfoAdic &= ("Key Algorithm           : {0}{1}" & myCertificate.GetKeyAlgorithm.ToString & vbCrLf)
                strInfoAdic &= ("PKey Algorithm          : {0}{1}" & myCertificate.PrivateKey.SignatureAlgorithm & vbCrLf)
                strInfoAdic &= ("PKey KeySize            : {0}{1}" & myCertificate.PrivateKey.KeySize & vbCrLf)
                strInfoAdic &= ("PKey Exchange Algorithm : {0}{1}" & myCertificate.PrivateKey.KeyExchangeAlgorithm & vbCrLf)
                ' Show cert serial number
                strInfoAdic &= ("Serial Number           : {0}{1}" & myCertificate.SerialNumber & vbCrLf)
                strInfoAdic &= ("Signature Algorithm2    : {0}{1}" & myCertificate.SignatureAlgorithm.Value & vbCrLf)
                strInfoAdic &= ("Subject                 : {0}{1}" & myCertificate.Subject & vbCrLf)
                strInfoAdic &= ("Subject Name OID        : {0}{1}" & myCertificate.SubjectName.Oid.GetHashCode & vbCrLf)
                strInfoAdic &= ("Issuer                  : {0}{1}" & myCertificate.Issuer & vbCrLf)
                strInfoAdic &= ("NotBefore               : {0}{1}" & myCertificate.NotBefore & vbCrLf)
                strInfoAdic &= ("NotAfter                : {0}{1}" & myCertificate.NotAfter & vbCrLf)
                strInfoAdic &= ("Thumbprint              : {0}{1}" & myCertificate.Thumbprint & vbCrLf)
                strInfoAdic &= ("Version                 : {0}{1}" & myCertificate.Version & vbCrLf)
                strInfoAdic &= ("HasPrivateKey           : {0}{1}" & myCertificate.HasPrivateKey & vbCrLf)
                strInfoAdic &= ("Extensions.Count        : {0}{1}" & myCertificate.Extensions.Count & vbCrLf)

                ' Each extension adds two lines, one with its OID friendly name and one with its
                ' dotted value, so a certificate with 9 extensions adds 18 lines.
                For n As Integer = 0 To myCertificate.Extensions.Count - 1
                    strInfoAdic &= "                OID  : {1}{" & n & "}" & myCertificate.Extensions(n).Oid.FriendlyName & vbCrLf
                    strInfoAdic &= "                Value: {1}{" & n & "}" & myCertificate.Extensions(n).Oid.Value & vbCrLf
                Next


                lblCertAssunto.Text = myCertificate.Subject
                lblCertInicial.Text = myCertificate.NotBefore.ToString
                lblCertValidade.Text = myCertificate.NotAfter.ToString

                ' The label turns red from seven days before NotAfter. For example, a NotAfter of
                ' the 20th at 12:00 shows red from the 13th at 12:00 onward. The date is parsed
                ' back from the label text that was just set.
                If Now >= CDate(lblCertValidade.Text).AddDays(-7) Then
                    lblCertValidade.BackColor = Drawing.Color.Red
                Else
                    ' The start-date label's colour is used as the neutral colour, so an earlier
                    ' red is cleared when the certificate shown has more than a week left.
                    lblCertValidade.BackColor = lblCertInicial.BackColor
                End If

                ' Reset releases the certificate's resources once everything needed from it has
                ' been read into the text and labels.
                myCertificate.Reset()

            Next
            Finally
                myX509Store.Close()
            End Try

            ' The report is assigned only after the store has been closed; it is an empty string
            ' when nothing matched.
            txtCertInfoAdic.Text = strInfoAdic
            c.GetCertificate(strNomeCert)

        Catch expCrypto As System.Security.Cryptography.CryptographicException
            ' On a cryptographic error the message is shown to the user, and txtCertInfoAdic
            ' is cleared.
            txtCertInfoAdic.Text = ""
            MsgBox("Information could not be written out for this certificate.", MsgBoxStyle.Exclamation)

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the OLE DB Data Link dialog through the late-bound COM "DataLinks" object and returns
    ''' the connection string the user builds. A cancelled dialog (PromptNew returns Nothing) and
    ''' any COM error both yield "".
    ''' </summary>
    Private Function PegaConexao() As String
        Try

            Dim strRet As String = ""
            Dim DataLinks As Object = CreateObject("DataLinks")
            Dim DBConn

            ' Setting hWnd makes the dialog belong to this form, so it opens on top of it.
            DataLinks.hWnd = Me.Handle
            DBConn = DataLinks.PromptNew

            If DBConn Is Nothing Then

                strRet = ""

            Else

                strRet = DBConn.ConnectionString.ToString

            End If

            Return strRet

        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub cmdProcurar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcurar2.Click
        Dim aux As String = PegaConexao()

        ' A blank result leaves the existing text in place, so cancelling the dialog does not
        ' clear the field.
        If aux.Trim <> String.Empty Then
            txtConnString.Text = aux
        End If

    End Sub

    ''' <summary>
    ''' Each control is written under a dotted key through SalvaConfig. Combos store their Value,
    ''' and check boxes store "S" or "N". The keys marked as no longer working are always written
    ''' with fixed "N" or "" values, whatever the form shows.
    ''' </summary>
    Private Sub SalvarConfiguracoes()
        Try

            Dim crypt As New ClsCrypto
            ' The connection and mail passwords are ciphered before saving. PegaConfiguracoes reads
            ' them back with DeCifra, so both calls must use the same ClsCrypto.
            Dim strSenhaCifrada As String = crypt.Cifra(txtConnPassword.Text)

            ' conn.tipo is always stored as "ODBC", whatever the connection string contains.
            SalvaConfig("conn.tipo", "ODBC")
            SalvaConfig("conn.string", txtConnString.Text)
            SalvaConfig("conn.senha", strSenhaCifrada)
            SalvaConfig("conn.alarme", "N") 'não funciona mais
            SalvaConfig("conn.enviaremail", "N") 'não funciona mais
            SalvaConfig("conn.email", "") 'não funciona mais
            SalvaConfig("certificado.nome", txtCertNome.Text)
            ' The validity is saved as the label text, which is the NotAfter string set by
            ' MostraDadosCertificadoAdicionais or the value loaded earlier.
            SalvaConfig("certificado.validade", lblCertValidade.Text)
            SalvaConfig("certificado.aviso.validade", "") 'não funciona mais
            SalvaConfig("certificado.aviso.dias", "") 'não funciona mais
            SalvaConfig("certificado.aviso.email", "") 'não funciona mais
            SalvaConfig("nfe.timer", CStr(cmbNFeTimer.Value()))
            SalvaConfig("nfe.cuf", CStr(cmbNFeUF.Value()))
            SalvaConfig("nfe.cufws", CStr(cmbNFeUFWS.Value()))
            SalvaConfig("nfe.tpamb", CStr(cmbNFeTpAmb.Value()))
            SalvaConfig("nfe.namespace", txtNFeNameSpace.Text)
            SalvaConfig("nfe.ws.timeout", txtWSTimeOut.Text)
            SalvaConfig("nfe.danfe.tpimp", CStr(cmbNFeDANFETp.Value()))
            SalvaConfig("nfe.danfe.modelo", CStr(cmbNFeDANFEMod.Value()))
            SalvaConfig("nfe.danfe.logotipo", txtNFeDANFELogo.Text)
            SalvaConfig("nfe.danfe.impressora", lblImpressora.Text)
            SalvaConfig("nfe.danfe.copias", txtNFeDANFEcopias.Text)
            ' The margins are joined in the order top, bottom, left, right; for example, 10, 5, 8
            ' and 8 become "10x5x8x8", which PegaConfiguracoes splits back in the same order.
            SalvaConfig("nfe.danfe.margens", txtMargTop.Text & "x" & txtMargBottom.Text & "x" & txtMargLeft.Text & "x" & txtMargRight.Text)
            SalvaConfig("caminhos.repositorio", txtPastaRepositorio.Text)
            SalvaConfig("caminhos.protocolos", txtPastaProtocolos.Text)
            SalvaConfig("caminhos.schemas", txtPastaSchemas.Text)
            SalvaConfig("caminhos.repositorio", txtPastaRepositorio.Text)
            SalvaConfig("tcp.ip", txtTcpIP.Text)
            SalvaConfig("tcp.port", txtTcpPort.Text)
            SalvaConfig("mail.smtp", txtMailSMTP.Text)
            ' Only a checked box writes "S"; PegaConfiguracoes treats any other stored value as
            ' unchecked.
            SalvaConfig("mail.html", IIf(chkMailHTML.Checked, "S", "N"))
            SalvaConfig("mail.login.username", txtMailLoginUsername.Text)
            SalvaConfig("mail.login.password", crypt.Cifra(txtMailLoginPassword.Text))
            SalvaConfig("mail.nfe.subject", txtMailNFESubject.Text)
            SalvaConfig("mail.nfe.body.text", txtMailNFEBodyText.Text)
            SalvaConfig("mail.nfe.body.html", txtMailNFEBodyHTML.Text)
            SalvaConfig("mail.port", txtMailPort.Text)
            SalvaConfig("mail.ssl", IIf(chkMailSSL.Checked, "S", "N"))

            ' The shared strConnString is updated so later use picks up the new values. The stored
            ' conn.string keeps the "[DB.Password]" placeholder, and only this in-memory copy
            ' holds the plain password.
            strConnString = txtConnString.Text
            strConnString = Replace(strConnString, "[DB.Password]", txtConnPassword.Text.Trim)


        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The reverse of SalvarConfiguracoes: the same keys are read back into the same controls, and
    ''' both passwords go through DeCifra. This runs on load and on the "LD" toolbar button.
    ''' </summary>
    Private Sub PegaConfiguracoes()
        Try

            Dim crypt As New ClsCrypto
            ' Three "x" are appended so the split always yields at least four parts; missing
            ' margins load as empty text.
            Dim margem As Array = Split(BuscaConfig("nfe.danfe.margens") & "xxx", "x")

            txtConnString.Text = BuscaConfig("conn.string")
            txtConnPassword.Text = crypt.DeCifra(BuscaConfig("conn.senha"))
            txtCertNome.Text = BuscaConfig("certificado.nome")
            ' The stored validity is shown first; on load, MostraDadosCertificadoAdicionais then
            ' replaces it if the certificate is found in the store.
            lblCertValidade.Text = BuscaConfig("certificado.validade")
            cmbNFeTimer.Buscar = BuscaConfig("nfe.timer")
            cmbNFeTpAmb.Buscar = BuscaConfig("nfe.tpamb")
            cmbNFeUF.Buscar = BuscaConfig("nfe.cuf")
            cmbNFeUFWS.Buscar = BuscaConfig("nfe.cufws")
            txtNFeNameSpace.Text = BuscaConfig("nfe.namespace")
            txtWSTimeOut.Text = BuscaConfig("nfe.ws.timeout")
            cmbNFeDANFETp.Buscar = BuscaConfig("nfe.danfe.tpimp")
            cmbNFeDANFEMod.Buscar = BuscaConfig("nfe.danfe.modelo")
            txtNFeDANFELogo.Text = BuscaConfig("nfe.danfe.logotipo")
            lblImpressora.Text = BuscaConfig("nfe.danfe.impressora")
            txtNFeDANFEcopias.Text = BuscaConfig("nfe.danfe.copias")
            ' For example, a stored "10x5" becomes "10x5xxx" and splits into "10", "5", "", "",
            ' "". Top is then 10, bottom is 5, and left and right are empty.
            txtMargTop.Text = margem(0)
            txtMargBottom.Text = margem(1)
            txtMargLeft.Text = margem(2)
            txtMargRight.Text = margem(3)
            txtPastaRepositorio.Text = BuscaConfig("caminhos.repositorio")
            txtPastaProtocolos.Text = BuscaConfig("caminhos.protocolos")
            txtPastaSchemas.Text = BuscaConfig("caminhos.schemas")
            txtPastaRepositorio.Text = BuscaConfig("caminhos.repositorio")
            txtTcpIP.Text = BuscaConfig("tcp.ip")
            txtTcpPort.Text = BuscaConfig("tcp.port")
            txtMailSMTP.Text = BuscaConfig("mail.smtp")
            ' Anything other than exactly "S", including a missing key, leaves the box unchecked.
            chkMailHTML.Checked = IIf(BuscaConfig("mail.html") = "S", True, False)
            txtMailLoginUsername.Text = BuscaConfig("mail.login.username")
            txtMailLoginPassword.Text = crypt.DeCifra(BuscaConfig("mail.login.password"))
            txtMailNFESubject.Text = BuscaConfig("mail.nfe.subject")
            txtMailNFEBodyText.Text = BuscaConfig("mail.nfe.body.text")
            txtMailNFEBodyHTML.Text = BuscaConfig("mail.nfe.body.html")
            txtMailPort.Text = BuscaConfig("mail.port")
            chkMailSSL.Checked = IIf(BuscaConfig("mail.ssl") = "S", True, False)

            ' Because the logo is shown on every load, a stored path that no longer exists brings
            ' up a warning message box each time.
            ExibirImagem(txtNFeDANFELogo.Text)

            strConnString = txtConnString.Text
            strConnString = Replace(strConnString, "[DB.Password]", txtConnPassword.Text.Trim)


        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' The path goes through FolderPattern before the existence check. The file is loaded, a
    ''' rescaled copy is shown, and the loaded image is disposed, which releases the lock that
    ''' Image.FromFile keeps on the file.
    ''' </summary>
    Private Sub ExibirImagem(ByVal strFilePath As String)
        Try

            strFilePath = FolderPattern(strFilePath)

            If IO.File.Exists(strFilePath) Then

                Dim bmp As Drawing.Image

                bmp = Drawing.Image.FromFile(strFilePath)
                Try
                    ' SetResolution returns a new bitmap that does not depend on bmp, so disposing
                    ' bmp in Finally does not blank the picture.
                    picLogotipo.Image = SetResolution(bmp, 72)
                Finally
                    bmp.Dispose()
                End Try

            Else

                MsgBox("Caminho da imagem inexistente!" & vbCrLf & strFilePath, MsgBoxStyle.Exclamation)
                picLogotipo.Image = Nothing

            End If
        Catch ex As Exception
            ' Any load error, such as a file that is not a readable image, is shown as a message,
            ' and the picture box keeps its previous image.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' scale is the target DPI divided by the source's horizontal DPI. For example, a 400x200 image
    ''' at 144 DPI gives 72/144 = 0.5 and returns a 200x100 bitmap, while a 72 DPI source keeps its
    ''' size. A source resolution of 0 makes CInt overflow, and ExibirImagem reports the exception.
    ''' </summary>
    Private Function SetResolution(ByVal sourceImage As Drawing.Image, ByVal resolution As Integer) As Drawing.Image
        Dim scale As Double = resolution / CInt(sourceImage.HorizontalResolution)
        Dim targetImage As System.Drawing.Image

        Using bmp As New Drawing.Bitmap(sourceImage.Width, sourceImage.Height, sourceImage.PixelFormat)
            bmp.SetResolution(resolution, resolution)

            ' This resized copy is what the function returns; drawing it into bmp below does not
            ' change it, and bmp is disposed when the Using block ends.
            Dim targetBmp = New Drawing.Bitmap(sourceImage, CInt(sourceImage.Width * scale), CInt(sourceImage.Height * scale))

            Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
                g.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(targetBmp, 0, 0)
            End Using

            targetImage = targetBmp
        End Using

        Return targetImage
    End Function


    Private Sub cmdPastaRepositorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPastaRepositorio.Click
        SetFolder(txtPastaRepositorio, "Pasta onde serão armazenados os arquivos XMLS manipulados durante o processo de envio e retorno da SEFAZ.")
    End Sub

    Private Sub cmdPastaSchemas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPastaSchemas.Click
        SetFolder(txtPastaSchemas, "Pasta onde estão os schemas de validação da SEFAZ.")
    End Sub

    Private Sub cmdPastaProtocolos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPastaProtocolos.Click
        SetFolder(txtPastaProtocolos, "Pasta onde serão aramazenados os procolos de distribuição gerados automaticamente pelo aplicativo.")
    End Sub

    ''' <summary>
    ''' The chosen path is copied into the text box only on OK, so cancelling keeps the current
    ''' folder. It is stored only when the settings are saved.
    ''' </summary>
    Private Sub SetFolder(ByVal objName As MivirexTextBox, ByVal strTexto As String)
        Dim flDialog As New FolderBrowserDialog

        With flDialog
            .Description = strTexto
            If .ShowDialog() = DialogResult.OK Then
                objName.Text = .SelectedPath
            End If
        End With

    End Sub

    Private Sub cmdLogotipo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogotipo.Click
        Dim opd As New OpenFileDialog
        With opd
            .Title = "Selecione a imagem."
            ' Only gif, jpg and bmp files are offered. The chosen path is previewed immediately
            ' but saved only on "GR".
            .Filter = "Arquivos suportados|*.gif;*.jpg;*.bmp"
            If .ShowDialog() = DialogResult.OK Then
                txtNFeDANFELogo.Text = .FileName
                ExibirImagem(txtNFeDANFELogo.Text)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The printer name is read from PrintDialog1's PrinterSettings after the dialog closes, and it
    ''' becomes nfe.danfe.impressora on the next save.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            With PrintDialog1
                .ShowDialog()
                lblImpressora.Text = .PrinterSettings.PrinterName
            End With
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The local strConnString hides the shared field, so a test never changes the live connection
    ''' string. The on-screen text and password are used exactly as SalvarConfiguracoes would
    ''' combine them.
    ''' </summary>
    Private Sub cmdTestarConexao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestarConexao.Click

        Dim c As New ADODB.Connection
        Try
            Dim strConnString As String = txtConnString.Text

            strConnString = Replace(strConnString, "[DB.Password]", txtConnPassword.Text.Trim)

            c.ConnectionString = strConnString
            c.Open()

            MsgBox("Conectou com sucesso!", MsgBoxStyle.Exclamation)

            c.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            c = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' The checks run in order; the first one that fails shows a message, focuses its field and
    ''' stops. IndexOf("@") &lt;= 0 rejects an address with no "@" (-1) or one starting with "@"
    ''' (0), while "a@b" passes.
    ''' </summary>
    Private Sub cmdMailTestar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMailTestar.Click

        If IsEmpty(txtMailSMTP.Text) Then
            MsgBox("Digite um endereço de SMTP!", MsgBoxStyle.Exclamation)
            txtMailSMTP.Select()
            Exit Sub
        End If

        If IsEmpty(txtMailLoginUsername.Text) Then
            MsgBox("Digite um nome de usuário válido!", MsgBoxStyle.Exclamation)
            txtMailLoginUsername.Select()
            Exit Sub
        End If

        If IsEmpty(txtMailLoginPassword.Text) Then
            MsgBox("Digite um senha válida!", MsgBoxStyle.Exclamation)
            txtMailLoginPassword.Select()
            Exit Sub
        End If

        If txtMailTestFrom.Text.IndexOf("@") <= 0 Then
            MsgBox("Digite um e-mail para retorno válido!", MsgBoxStyle.Exclamation)
            txtMailTestFrom.Select()
            Exit Sub
        End If

        If txtMailTestDest.Text.IndexOf("@") <= 0 Then
            MsgBox("Digite um e-mail para envio válido!", MsgBoxStyle.Exclamation)
            txtMailTestDest.Select()
            Exit Sub
        End If

        SendMailTest()

    End Sub

    ''' <summary>
    ''' The message is built from the values on screen, not the stored ones. The subject is fixed,
    ''' the sender's display name is the sender address itself, and the body is the NFe mail
    ''' template, HTML or plain text according to chkMailHTML, followed by a footer.
    ''' </summary>
    Private Sub SendMailTest()
        'host, porta, login, senha, SSL, de, nome, para, assunto, texto, html

        Dim msgEmail As New MailMessage

        Dim mailSubject As String = ""
        Dim mailBody As String = ""

        Dim mailFrom As String = txtMailTestFrom.Text
        Dim mailFromDisplay As String = txtMailTestFrom.Text
        Dim mailTo As String = txtMailTestDest.Text
        Dim mailSMTP As String = txtMailSMTP.Text
        Dim mailLoginUsername As String = txtMailLoginUsername.Text
        Dim mailLoginPassword As String = txtMailLoginPassword.Text
        Dim mailSSL As String = IIf(chkMailSSL.Checked, "S", "N")
        Dim mailPort As String = TrataNull(txtMailPort.Text, TypeCode.Int16, "")

        Try

            With msgEmail

                mailSubject = "Teste de envio de e-mail pelo RePro"

                If chkMailHTML.Checked Then

                    mailBody = txtMailNFEBodyHTML.Text & vbCrLf & "<FONT SIZE=2 FACE=""Arial"">______________________________________________________________________________<br>Powered by DorreVan - RePro {app.version} - <a href='http://www.dorrevan.example/repro'>http://www.dorrevan.example/repro</a></FONT>"
                    .IsBodyHtml = True

                Else

                    mailBody = txtMailNFEBodyText.Text & vbCrLf & "------------------------------------------------------------------------------" & vbCrLf & "Powered by DorreVan - RePro {app.version} - http://www.dorrevan.example/repro"
                    .IsBodyHtml = False

                End If

                ' Both footers contain "{app.version}", so this one Replace fills in strAppVersion
                ' for either body.
                mailBody = mailBody.Replace("{app.version}", strAppVersion)
                .Priority = MailPriority.Normal
                .From = New MailAddress(mailFrom, mailFromDisplay)
                .To.Add(New MailAddress(mailTo))
                .Subject = mailSubject
                .Body = mailBody

            End With

            Using smtpCliente As New SmtpClient(mailSMTP)
            With smtpCliente

                ' Credentials are attached only when the user name is not blank; otherwise the
                ' client sends without logging in.
                If mailLoginUsername.Trim <> String.Empty Then
                    .Credentials = New System.Net.NetworkCredential(mailLoginUsername, mailLoginPassword)
                End If

                .EnableSsl = IIf(mailSSL = "S", True, False)

                ' This compares strings: "587" or "25" sorts after "0", so the port is assigned
                ' and converted to a number, while an empty port leaves SmtpClient's default.
                If mailPort > "0" Then
                    .Port = mailPort
                End If

                ' Send is synchronous, so the form waits for the server. Any error skips the
                ' success message and goes to SendError.
                .Send(msgEmail)

            End With
            End Using

            MsgBox("E-Mail enviado com sucesso!", MsgBoxStyle.Exclamation)

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            ' The message is disposed whether sending succeeds or fails.
            msgEmail.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Toolbar buttons are told apart by their Tag; "GR" saves, "LD" reloads, and any other tag
    ''' does nothing.
    ''' </summary>
    Private Sub tbPadrao_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbPadrao.ItemClicked
        '
        ' Grava dados
        '
        Dim indSwitch As Object = e.ClickedItem.Tag

        Select Case indSwitch
            Case "GR"

                GravarDados()

            Case "LD"

                PegaConfiguracoes()

        End Select

    End Sub

    ''' <summary>
    ''' Each check that fails shows a message, switches to the tab holding the field (0 connection,
    ''' 1 certificate, 2 NFe, 3 folders) and stops before anything is written. Saving,
    ''' PegaConexaoCliente and compaction run only when every check passes.
    ''' </summary>
    Private Sub GravarDados()

        If IsEmpty(txtConnString.Text) Then
            MsgBox("Digite uma string de conexão!", MsgBoxStyle.Exclamation)
            txtConnString.Select()
            tabConfiguracoes.SelectedIndex = 0
            Exit Sub
        End If


        If IsEmpty(txtCertNome.Text) Then
            MsgBox("Selecione um certificado!", MsgBoxStyle.Exclamation)
            tabConfiguracoes.SelectedIndex = 1
            ' With no certificate, the selection dialog opens right away, but this save still
            ' stops, so the user has to save again after choosing one.
            cmdCertificado_Click(Me, Nothing)
            Exit Sub
        End If

        ' An empty or unparseable validity skips this check. A past date blocks the save, while a
        ' date inside the seven-day red warning is still accepted.
        If IsDate(lblCertValidade.Text) Then
            If CDate(lblCertValidade.Text) < Now Then
                MsgBox("Certificado já expirou!", MsgBoxStyle.Exclamation)
                tabConfiguracoes.SelectedIndex = 1
                Exit Sub
            End If
        End If


        If IsEmpty(txtNFeNameSpace.Text) Then
            MsgBox("Digite um NameSpace válido!", MsgBoxStyle.Exclamation)
            tabConfiguracoes.SelectedIndex = 2
            txtNFeNameSpace.Select()
            Exit Sub
        End If

        If IsEmpty(txtPastaProtocolos.Text) Then
            MsgBox("Selecione a pasta onde serão salvos os protocolos!", MsgBoxStyle.Exclamation)
            tabConfiguracoes.SelectedIndex = 3
            txtPastaProtocolos.Select()
            Exit Sub
        End If

        If IsEmpty(txtPastaRepositorio.Text) Then
            MsgBox("Selecione a pasta do repositório!", MsgBoxStyle.Exclamation)
            tabConfiguracoes.SelectedIndex = 3
            txtPastaRepositorio.Select()
            Exit Sub
        End If

        If IsEmpty(txtPastaSchemas.Text) Then
            MsgBox("Selecione a pasta aonde estão os Schemas de validação!", MsgBoxStyle.Exclamation)
            tabConfiguracoes.SelectedIndex = 3
            txtPastaSchemas.Select()
            Exit Sub
        End If

        ' SalvarConfiguracoes reports its own errors and returns normally, so the next two calls
        ' run even if saving failed partway through.
        SalvarConfiguracoes()
        PegaConexaoCliente()
        CompactarBase()

    End Sub


    ''' <summary>
    ''' Called only at the end of GravarDados, after the settings have been written.
    ''' </summary>
    Private Sub CompactarBase()
        mySQLite.CompactDatabase()
    End Sub

End Class
