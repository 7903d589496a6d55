' Runs a batch of electronic invoice (NFe) jobs read from a database. A main trigger query returns
' rows, and each row's "{trigger}" value picks a pipeline of steps: generate the request, insert
' keys, sign, validate, save, wrap in a batch, release and send. The steps share state with
' StartProcess: the working XmlDocument, the protocol marker, the config and key lists, and the
' flags set through the write-only properties. So they only make sense after StartProcess has
' loaded the current row. The e-mail job reads message fields from its own query, checks the DANFE
' template, attaches repository files and sends over SMTP using settings from the config store.
#Region "Imports"
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Net.Mail
Imports ADODB
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Math
#End Region

#Region "Funções"
Partial Public Class angNFeXMLGen

    ''' <summary>
    ''' Connection the trigger and e-mail recordsets are opened on, so it has to be open before
    ''' StartProcess or EnviaEmails runs.
    ''' </summary>
    Private cnn As ADODB.Connection
    ''' <summary>
    ''' Shared, so the value set through myConnString is seen by every instance.
    ''' </summary>
    Private Shared myCnnString_ As String
    Private tgrNames_ As trgNames
    ''' <summary>
    ''' Debug and silent-error flags are shared by all instances; DebugMode always sets them
    ''' together, so silent mode is the opposite of debug mode.
    ''' </summary>
    Private Shared blnDebugMode As Boolean
    Private Shared blnExecAtualizacao As Boolean
    ''' <summary>
    ''' Passed as the silent-mode argument to every SendError call in these methods.
    ''' </summary>
    Private Shared blnSilentModeError As Boolean
    Private Shared blnSendWS As Boolean
    Private myXml As angXML
    ''' <summary>
    ''' Reset to a marker text at the start of each trigger row, so a row that never obtains a
    ''' protocol does not carry over the previous row's value.
    ''' </summary>
    Private Shared protXML As String

#Region "Propriedades"

    ''' <summary>
    ''' The instance properties below read and write these shared fields, so changing tpAmb, versao
    ''' or the UF codes on one instance changes them for all instances.
    ''' </summary>
    Private Shared _versao As String = "2.00"
    Private Shared _tpAmb As String = "2"
    Private Shared _cUFOrigem As String = "35"
    Private Shared _cUFWS As String = "35"
    ''' <summary>
    ''' Default for wsTimeOut; nothing here validates a value set through the property.
    ''' </summary>
    Private Shared _wsTimeOut As Integer = 120000

    '//objetos
    Private Shared lstConfigs As New ArrayList
    ''' <summary>
    ''' Shared lists filled elsewhere and read by the pipeline steps; they persist across rows and
    ''' across instances.
    ''' </summary>
    Private Shared lstFuncoes As New ArrayList
    Private Shared lstOnDebug As New ArrayList
    ''' <summary>
    ''' Each entry is indexed: element 1 holds the template name InsereChaves matches on, and
    ''' element 0 is passed to GerarChaves.
    ''' </summary>
    Private Shared lstChaves As New ArrayList
    Private Shared lstChavesItens As New ArrayList
    Private Shared lstReplacer As New ArrayList
    Private Shared lstVariaveis As New ArrayList

    ''' <summary>
    ''' Cleared for each trigger row before that row's steps run.
    ''' </summary>
    Private strTriggerDMLs As String
    '//xmls
    Private Shared tmpXML As New XmlDocument

#End Region

#Region "Construtores"
    ''' <summary>
    ''' Setting True turns on the debug.xml dumps and makes error reporting non-silent; setting
    ''' False does the opposite.
    ''' </summary>
    Public WriteOnly Property DebugMode() As Boolean
        Set(ByVal Value As Boolean)
            blnDebugMode = Value
            blnSilentModeError = Not Value
        End Set
    End Property

    Public WriteOnly Property ExecRotinas() As Boolean
        Set(ByVal Value As Boolean)
            blnExecAtualizacao = Value
        End Set
    End Property

    Public WriteOnly Property SendToWS() As Boolean
        Set(ByVal Value As Boolean)
            blnSendWS = Value
        End Set
    End Property


    Public Shared Property myConnString() As String
        Get
            Return myCnnString_
        End Get
        Set(ByVal Value As String)
            myCnnString_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the trgNames object held by this instance.
    ''' </summary>
    Public ReadOnly Property GetSatus() As trgNames
        Get
            Return tgrNames_
        End Get
    End Property

    ''' <summary>
    ''' Returns the working document as it stands now, which is the last row processed; after a
    ''' failure in debug mode it is the empty Repro root.
    ''' </summary>
    Public Shared ReadOnly Property GetXML() As String
        Get
            Return tmpXML.OuterXml
        End Get
    End Property

    Public Property tpAmb() As String
        Get
            Return _tpAmb
        End Get
        Set(ByVal Value As String)
            _tpAmb = Value
        End Set
    End Property

    Public Property cUFWS() As String
        Get
            Return _cUFWS
        End Get
        Set(ByVal Value As String)
            _cUFWS = Value
        End Set
    End Property

    Public Property cUFOrigem() As String
        Get
            Return _cUFOrigem
        End Get
        Set(ByVal Value As String)
            _cUFOrigem = Value
        End Set
    End Property

    Public Property wsTimeOut() As Integer
        Get
            Return _wsTimeOut
        End Get
        Set(ByVal Value As Integer)
            _wsTimeOut = Value
        End Set
    End Property

    Public Property versao() As String
        Get
            Return _versao
        End Get
        Set(ByVal Value As String)
            _versao = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Only the per-instance XML helper and DML text are set up here; the shared settings keep
    ''' whatever values earlier instances left.
    ''' </summary>
    Public Sub New()

        myXml = New angXML
        strTriggerDMLs = ""
    End Sub

    ''' <summary>
    ''' Builds the error fragment by plain concatenation: GetXMLError(5, "timeout") gives
    ''' "&lt;erro&gt;&lt;numero&gt;5&lt;/numero&gt;&lt;descricao&gt;timeout&lt;/descricao&gt;&lt;/erro&gt;".
    ''' strMsg is inserted as-is, so it has to already be valid XML text.
    ''' </summary>
    Private Shared Function GetXMLError(ByVal intErrNum As Integer, ByVal strMsg As String) As String
        Dim strErrXML As String = ""

        strErrXML = "<erro>" & _
                       "<numero>" & intErrNum.ToString & "</numero>" & _
                       "<descricao>" & strMsg & "</descricao>" & _
                       "</erro>"

        Return strErrXML
    End Function

    ''' <summary>
    ''' Empties the field, trigger and web-service collections so a new configuration can be loaded.
    ''' </summary>
    Public Sub Reset()
        CamposNFe.Clear()
        Gatilhos.Clear()
        WebServices.Clear()
    End Sub

    ''' <summary>
    ''' Main loop. Each row of the main trigger query is one job, and every row resets the working
    ''' document and protocol marker. The pipeline steps guarded by If Not jump to Sair when they
    ''' return False, which abandons only that row. An exception anywhere ends the whole batch, and
    ''' the remaining rows are not processed.
    ''' </summary>
    Public Sub StartProcess()
        Try
            Dim rs1 As New ADODB.Recordset
            Dim strSQL As String = ""

            '//buscando gatilhos
            Gatilhos.Search.Item("MainTrigger")
            ' The query text comes from the MainTrigger entry; SQL is called with True here and
            ' with False for the e-mail template.
            strSQL = SQL(Gatilhos.Search.strSQL, True)

            rs1.Open(strSQL, cnn)
            ' The web-service check and the PDF temp cleanup run only when the query returns at
            ' least one row; an empty result just closes the recordset.
            If Not rs1.EOF Then

                ' ********************************************************************************************
                ' Verifica comunicação com o WebService para checar se o SEFAZ está funcionando
                ' ********************************************************************************************
                DNSLookup()

                While Not rs1.EOF
                    '//alimentando SQLS
                    SetSQLVariables(rs1)

                    ' Marker value held until a later step replaces it with an actual protocol.
                    protXML = "[ProcedimentoNaoPossuiProtocolo]"

                    strTriggerDMLs = ""
                    ' Each row starts from an empty Repro root, so output from the previous row
                    ' never leaks into this one.
                    tmpXML.LoadXml("<Repro></Repro>")

                    ' Dispatches on the row's "{trigger}" column. A value matching none of the
                    ' cases runs nothing and falls through to Sair.
                    Select Case rs1.Fields("{trigger}").Value
                        ' Invoice flow. Keys and the additional functions change the XML before
                        ' AssinaXML signs infNFe, because altering a signed element afterwards
                        ' would break the signature. The document is saved twice, once signed and
                        ' once wrapped in the batch element, and the batch is validated against
                        ' the NFeLote schema.
                        Case "{NFeDados}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeDados") Then GoTo Sair

                            '//insere Chaves
                            If Not InsereChaves("NFeDados") Then GoTo Sair

                            '//agora vamos executar as funcions adicionais, se necessárias
                            If Not ExecutaFuncions() Then GoTo Sair

                            '//assinando
                            If Not AssinaXML("NFeDados", "infNFe") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeDados") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//agora vamos embutir numa tag LOTE
                            If Not EmbutirLote("NFeDados") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeLote") Then GoTo Sair

                            '//liberar
                            If Not LiberaXML("NFeDados") Then GoTo Sair

                            '//enviando NFe
                            NFeEnviarLote("NFeDados")

                        ' Cancellation is signed on infCanc and sent without inserting keys or
                        ' calling LiberaXML.
                        Case "{NFeCancela}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeCancela") Then GoTo Sair

                            '//assinando
                            If Not AssinaXML("NFeCancela", "infCanc") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeCancela") Then GoTo Sair

                            'grava XML com assinatura
                            GravarPedidosXML()

                            '//enviando NFe Cancelamento
                            NFeCancela("NFeCancela")

                        ' Number-range voiding follows the invoice steps up to LiberaXML, but is
                        ' signed on infInut and sent without a batch wrapper.
                        Case "{NFeInutiliza}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeInutiliza") Then GoTo Sair

                            '//insere Chaves
                            If Not InsereChaves("NFeInutiliza") Then GoTo Sair

                            '//assinando
                            If Not AssinaXML("NFeInutiliza", "infInut") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeInutiliza") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//liberar
                            If Not LiberaXML("NFeInutiliza") Then GoTo Sair

                            '//enviando NFe Inutilizar
                            NFeInutiliza("NFeInutiliza")

                        ' Receipt queries are neither signed nor keyed; they are only generated,
                        ' validated and saved before the call.
                        Case "{NFeConsulta}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeConsulta") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeConsulta") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//checagem do número do recibo
                            NFeConsultaRecibo("NFeConsulta")

                        Case "{NFeConsultaChave}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeConsultaChave") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeConsultaChave") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//llamando web services de consultas
                            NFeConsultaChave("NFeConsultaChave")

                        Case "{NFeConsultaChaveExterna}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeConsultaChaveExterna") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeConsultaChaveExterna") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//llamando web services de consultas
                            NFeConsultaChaveExterna("NFeConsultaChaveExterna")

                        ' Service status check uses the same unsigned generate, validate and save
                        ' sequence as the queries.
                        Case "{NFeStatus}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeStatus") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeStatus") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//enviando NFeStatus
                            NFeStatus("NFeStatus")

                        ' Event flow mirrors the invoice flow (keys, sign infEvento, save, wrap,
                        ' save) but validates against NFeLoteEvento and has no LiberaXML step.
                        Case "{NFeRecepcaoEvento}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeRecepcaoEvento") Then GoTo Sair

                            '//insere Chaves
                            If Not InsereChaves("NFeRecepcaoEvento") Then GoTo Sair

                            '//assinando
                            If Not AssinaXML("NFeRecepcaoEvento", "infEvento") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeRecepcaoEvento") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//agora vamos embutir numa tag LOTE
                            If Not EmbutirLote("NFeRecepcaoEvento") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeLoteEvento") Then GoTo Sair

                            '//recepcao de eventos
                            NFeRecepcaoEvento("NFeRecepcaoEvento")

                        Case "{NFeConsultaCadastro}"
                            '//gera XML da SEFAZ
                            If Not GeraXMLSEFAZ("NFeConsultaCadastro") Then GoTo Sair

                            '//validando XML "gerado"
                            If Not ValidaXML("NFeConsultaCadastro") Then GoTo Sair

                            '//gravar pedido para definitivamente salva-lo
                            GravarPedidosXML()

                            '//consulta cadastro do destinatario
                            NFeConsultaCadastro("NFeConsultaCadastro")

                        ' E-mail rows skip XML generation entirely; EnviaEmails runs its own query
                        ' and sends one message per returned row.
                        Case "{EnviarEmail}"
                            '//envio de E-MAIL
                            If Not EnviaEmails("EnviarEmail") Then GoTo Sair
                    End Select

' Reached after every row, whether its pipeline finished or stopped early. In debug mode the row's
' document is written to debug.xml in the working directory, replacing the previous row's dump.
Sair:
                    If blnDebugMode Then
                        tmpXML.Save("debug.xml")
                    End If

                    ' Must run for every row, including those that jumped here, or the loop would
                    ' repeat the same row.
                    rs1.MoveNext()
                End While

                '//limpar o temp de pdfs de danfes
                LimparPDFs()
            End If

            rs1.Close()
            Exit Sub

        Catch ex As Exception
            ' In debug mode the working document is reset to an empty root before it is saved, so
            ' debug.xml shows no partial content from the failing row.
            If blnDebugMode Then
                tmpXML.LoadXml("<Repro></Repro>")
                tmpXML.Save("debug.xml")
            End If

            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            ' Logs error code "1" against the master trigger with the exception text.
            OnSQLFase("", OnSQLTypes.on_create_error, "1", "Erro no gatilho [Mestre]", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every file in the app's temp folder whose name ends in procNFe.pdf. These are the
    ''' names GerarPDF produces from procNFe.xml files, which are created while attaching e-mails.
    ''' </summary>
    Private Sub LimparPDFs()
        ' IOException, including a missing temp folder or a locked file, is ignored; any other
        ' exception is reported through SendError.
        Try
            Dim i As Int16
            Dim arquivos As Array = Directory.GetFiles(strAppPath & "\temp\", "*procNFe.pdf")

            For i = 0 To arquivos.Length - 1
                Kill(arquivos(i))
            Next
        Catch ex As IO.IOException
            'arquivo não encontrado, nao faz nada
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Each row of the template's query is one message. Columns are recognised by their braced
    ''' names, and columns with any other name are ignored. Null values become "" through TrataNull.
    ''' A failure on any row stops the remaining rows, logs code "3.1" and returns False. Messages
    ''' already sent for earlier rows stay sent.
    ''' </summary>
    Private Function EnviaEmails(ByVal strTemplate As String) As Boolean
        Dim rs1 As New ADODB.Recordset
        Try

            Dim i As Integer
            Dim strSQL As String = ""
            Dim strMsgBody As String = ""
            Dim strMsgSubject As String = ""
            Dim strMsgFromMail As String = ""
            Dim strMsgFromName As String = ""
            Dim strMsgToMail As String = ""
            Dim strMsgBCC As String = ""
            Dim strMsgCC As String = ""
            Dim strNumProtocolo As String = ""
            Dim strTipoAnexo As String = ""

            Gatilhos.Search.Item(strTemplate)
            strSQL = SQL(Gatilhos.Search.strSQL, False)
            rs1.Open(strSQL, cnn)

            If Not rs1.EOF Then
                While Not rs1.EOF
                    ' The variables live outside the row loop, so a column the query does not
                    ' return keeps "" for every row.
                    For i = 0 To rs1.Fields.Count - 1

                        Select Case rs1.Fields(i).Name
                            Case "{mail.subject}"
                                strMsgSubject = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")
                            Case "{mail.body}"
                                strMsgBody = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")
                            Case "{mail.from.mail}"
                                strMsgFromMail = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")
                            Case "{mail.from.Name}"
                                strMsgFromName = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")
                            Case "{mail.to}"
                                strMsgToMail = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")
                            Case "{mail.cc}"
                                strMsgCC = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")
                            Case "{mail.bcc}"
                                strMsgBCC = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")
                                'valores adicionais
                            Case "{mail.numero.protocolo}"
                                strNumProtocolo = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")

                            Case "{mail.tipo.anexo}"
                                strTipoAnexo = TrataNull(rs1.Fields(i).Value, TypeCode.String, "")
                        End Select
                    Next

                    ' Checked before each send, so a missing DANFE template throws and lands in
                    ' the Catch before any SMTP work happens.
                    VerificaRPT()
                    SendMail(strMsgSubject, strMsgBody, strMsgFromMail, strMsgFromName, strMsgToMail, strMsgBCC, strMsgCC, strNumProtocolo, strTipoAnexo)
                    ' Success is logged once per message sent.
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "Gatilho executado com sucesso [" & strTemplate & "]", "", "</nothing>")
                    rs1.MoveNext()
                End While
            End If

            rs1.Close()
            Return True
        Catch ex As Exception
            ' Closes the recordset only when it is still open, since the exception may come before
            ' Open or after Close.
            If rs1.State <> ADODB.ObjectStateEnum.adStateClosed Then rs1.Close()
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.1", "Erro ao enviar e-mail no gatilho [" & strTemplate & "]", ex.Message, "")
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The first check looks only at the file-name part taken from the nfe.danfe.modelo config; the
    ''' second requires the full path under danfes to exist. Either failure throws, which stops the
    ''' caller's send.
    ''' </summary>
    Private Sub VerificaRPT()
        Dim strRPT As String = strAppPath & "\danfes\" & GetConfig("nfe.danfe.modelo")
        Dim TesteArq As Object = Path.GetFileName(strRPT)

        If IsEmpty(TesteArq) Then
            Throw New Exception("Modelo de DANFE não foi selecionado, verifique a configuração.")

        ElseIf Not File.Exists(strRPT) Then
            Throw New Exception("Modelo de DANFE não foi encontrado [" & strRPT & "].")

        End If
    End Sub

    ''' <summary>
    ''' The subject template from mail.nfe.subject has {mail.subject} replaced by Subject. For
    ''' example, "NF-e {mail.subject}" with Subject "123" gives "NF-e 123". The body template is
    ''' HTML only when mail.html is "S", and a footer is appended. Then {mail.body} and
    ''' {app.version} are replaced, and ConvertVarToValue runs last, so it also sees the text passed
    ''' in Body.
    ''' </summary>
    Private Sub SendMail(ByVal Subject As String, ByVal Body As String, ByVal FromMail As String, ByVal FromName As String, ByVal recepient As String, ByVal bcc As String, ByVal cc As String, ByVal NumProt As String, ByVal TipoAnexo As String)
        Dim MyMail As New System.Net.Mail.MailMessage
        Try

            Dim EndMsgBody As String = ""
            Dim EndMsgSubj As String = ""
            Dim arrAddTo As Array = Split(recepient, ";", , CompareMethod.Binary)
            Dim arrAddBcc As Array = Split(bcc, ";", , CompareMethod.Binary)
            Dim arrAddCc As Array = Split(cc, ";", , CompareMethod.Binary)

            With MyMail
                'MensagemDemailHTML
                EndMsgSubj = GetConfig("mail.nfe.subject")
                EndMsgSubj = EndMsgSubj.Replace("{mail.subject}", Subject)
                If GetConfig("mail.html") = "S" Then
                    EndMsgBody = GetConfig("mail.nfe.body.html") & vbCrLf & "<FONT SIZE=2 FACE=""Arial"">______________________________________________________________________________" & _
                         "<br>Powered by DorreVan - RePro {app.version} - <a href='http://www.dorrevan.com.br/repro'>http://www.dorrevan.com.br/repro</a></FONT>"
                    .IsBodyHtml = True
                Else
                    EndMsgBody = GetConfig("mail.nfe.body.text") & vbCrLf & "------------------------------------------------------------------------------" & _
                         vbCrLf & "Powered by DorreVan - RePro {app.version} - http://www.dorrevan.com.br/repro"
                    .IsBodyHtml = False
                End If

                EndMsgBody = EndMsgBody.Replace("{mail.body}", Body)
                EndMsgBody = EndMsgBody.Replace("{app.version}", strAppVersion)

                EndMsgBody = ConvertVarToValue(EndMsgBody)

                ' Attachments are resolved before the addresses, so a protocol with no file throws
                ' before any recipient is added.
                Call MailAttach(MyMail, NumProt, TipoAnexo) 'Nome do arquivo sem ponto e extencão

                .Priority = System.Net.Mail.MailPriority.Normal

                .From = New System.Net.Mail.MailAddress(FromMail, FromName)

                Dim i As Int16

                'destinatarios normais
                For i = 0 To arrAddTo.Length - 1
                    .To.Add(New System.Net.Mail.MailAddress(arrAddTo(i)))
                Next

                'destinatários em copia oculta
                If Not bcc Is Nothing And Not bcc = String.Empty Then
                    For i = 0 To arrAddBcc.Length - 1
                        .Bcc.Add(New System.Net.Mail.MailAddress(arrAddBcc(i)))
                    Next
                End If

                'destinatários em copia
                If Not cc Is Nothing And Not cc = String.Empty Then
                    For i = 0 To arrAddCc.Length - 1
                        .CC.Add(New System.Net.Mail.MailAddress(arrAddCc(i)))
                    Next
                End If

                .Subject = EndMsgSubj
                .Body = EndMsgBody
            End With

            Dim Smtp_Server As New SmtpClient(GetConfig("mail.smtp"))
            Dim SMTPUserName As String = GetConfig("mail.login.username")
            ' The password is stored ciphered in the config and deciphered with ClsCrypto only
            ' here.
            Dim SMTPPassword As String = New ClsCrypto().DeCifra(GetConfig("mail.login.password"))
            Dim SMTPUseSSL As String = GetConfig("mail.ssl")
            Dim SMTPPort As String = TrataNull(GetConfig("mail.port"), TypeCode.Int16, "")

            With Smtp_Server
                ' SmtpClient.Timeout is in milliseconds, so a send waits at most 30 seconds.
                .Timeout = 30000

                ' Credentials are set only for a non-blank user name; otherwise the client keeps
                ' its defaults.
                If Not SMTPUserName.Trim() = String.Empty Then
                    .Credentials = New Net.NetworkCredential(SMTPUserName, SMTPPassword)
                End If

                ' SSL is enabled only when mail.ssl is exactly "S".
                .EnableSsl = IIf(SMTPUseSSL = "S", True, False)

                ' This is a string comparison with "0": "587" passes and is converted on
                ' assignment. An empty value does not pass, so the client's default port stays.
                If SMTPPort > "0" Then
                    .Port = SMTPPort
                End If

                Smtp_Server.Send(MyMail)
            End With

            MyMail.Dispose()

        Catch ex As Exception
            ' The message is disposed on both paths. The rethrow carries only the message text, so
            ' the caller loses the original exception type and stack.
            MyMail.Dispose()
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' FileNames is a semicolon list of protocol numbers. Each one is resolved with
    ''' RetornaPathProtocolo, and TiposArquivos containing "XML" and/or "PDF" decides what gets
    ''' attached. The method succeeds if at least one protocol resolves to a file, even when no type
    ''' matched. For "111;222" where only 222 exists, 222 is handled and no error is raised. An
    ''' empty FileNames resolves nothing and throws.
    ''' </summary>
    Private Sub MailAttach(ByVal MyMail As System.Net.Mail.MailMessage, ByVal FileNames As String, Optional ByVal TiposArquivos As String = "")
        Try
            Dim blnAttachSuccess As Boolean = False
            Dim ScanMail As String

            Dim arquivos As Array

            arquivos = FileNames.Split(";")

            With MyMail
                For i As Integer = 0 To arquivos.Length - 1
                    ScanMail = Me.RetornaPathProtocolo(arquivos(i))

                    If ScanMail.Trim <> String.Empty Then

                        'anexa XML
                        If InStr(TiposArquivos, "XML") > 0 Then
                            .Attachments.Add(New System.Net.Mail.Attachment(ScanMail))
                        End If

                        'ANEXA PDF
                        If InStr(TiposArquivos, "PDF") > 0 And InStr(ScanMail, "procNFe.xml") > 0 Then 'temporario
                            .Attachments.Add(New System.Net.Mail.Attachment(Me.GerarPDF(ScanMail)))
                        End If

                        blnAttachSuccess = True
                    End If
                Next
            End With

            If blnAttachSuccess = False Then
                Throw New Exception("Um ou mais arquivos não foram encontrados para serem anexados [protocolo=" & FileNames & "].")
            End If

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The PDF name is the last path segment with every "xml" replaced by "pdf":
    ''' "...\123-procNFe.xml" gives "123-procNFe.pdf". The returned path is whatever SavePDF gives
    ''' back, and MailAttach uses it directly as the attachment.
    ''' </summary>
    Private Function GerarPDF(ByVal strProtPath As String) As String
        Try
            Dim objDanfe As New angDANFE
            Dim arPath As Array
            Dim strFileName As String

            arPath = strProtPath.Split("\")
            strFileName = arPath(arPath.Length - 1).ToString.Replace("xml", "pdf")
            Return objDanfe.SavePDF(strProtPath, strFileName)
        Catch ex As Exception
            ' Prefixes the message with "GerarPDF:" so the e-mail error log shows which stage
            ' failed.
            Throw New Exception("GerarPDF:" & ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Searches only the first level of subfolders under the repository, not the root itself, and
    ''' returns the first match found. Protocol "123" gives the pattern 123*proc*.xml. An empty
    ''' protocol finds nothing. Nothing found, or an error, gives "".
    ''' </summary>
    Private Function RetornaPathProtocolo(ByVal Protocolo As String) As String
        Try
            Dim tmpPtype As Object
            Dim strCaminhoServer As String = GetConfig("caminhos.repositorio")
            strCaminhoServer = FolderPattern(strCaminhoServer)
            Dim strCaminhoFinal As String = Format(Now, "yyyyMM")

            If Protocolo.Trim = String.Empty Then Return ""

            ' Combined with the protocol, this gives a pattern such as 123*proc*.xml, which
            ' matches any processed file whose name starts with that protocol.
            tmpPtype = "*proc*.xml"

            ' Directory.GetDirectories does not guarantee an order, so when several subfolders
            ' hold a match, which one is returned depends on the file system listing.
            For Each iteTMP As String In Directory.GetDirectories(strCaminhoServer)
                For Each iteTMPF As String In Directory.GetFiles(iteTMP, Protocolo & tmpPtype)
                    Return iteTMPF
                Next
            Next

            'caso não retorna arquivo
            Return ""
        Catch ex As Exception
            ' Errors are reported and turned into "", which MailAttach treats the same as a file
            ' that was not found.
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' For each lstChaves entry whose template name equals strTemplate, GerarChaves is called with
    ''' its index and element 0, in list order, so several matches each run. No matching entry still
    ''' returns True. A failure logs code "2" along with the helper's current XML and returns False,
    ''' which makes StartProcess abandon the row.
    ''' </summary>
    Private Function InsereChaves(ByVal strTemplate As String) As Boolean
        Try
            Dim i As Integer

            For i = 0 To lstChaves.Count - 1
                If lstChaves(i)(1) = strTemplate Then
                    Me.GerarChaves(i, lstChaves(i)(0))
                End If
            Next

            Return True
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            OnSQLFase(strTemplate, OnSQLTypes.on_create_error, "2", "Erro no gatilho ao inserir chave [" & strTemplate & "]", ex.Message, myXml.XML)
            Return False
        End Try
    End Function

End Class
#End Region 'Funções
