' Files and archives the XML exchanged with the invoice web services. Requests in tmpXML are saved
' to the dated repository folder by GravarPedidosXML, under names from GetXMLFileNamePed, and
' responses are saved by GravarRespostasXML; NFeConsultaCadastro sends a registry query and saves
' its reply this way. GerarProtocolo reads a response, reloads the matching saved request with
' RetornaXML, and wraps request plus response into a processed document that GravarProtocolos
' writes to the repository and the protocol folder. The Id that GerarProtocolo rebuilds, such as
' key & "-nfe", must equal the name used when the request was saved, or the lookup fails. protXML
' carries the last processed document out of these methods.
Partial Public Class angNFeXMLGen

    ''' <summary>
    ''' Sends the registry query held in tmpXML to the web service of the state named in its UF
    ''' element. The outcome is logged through OnSQLFase, or only through SetOnDebug when blnSendWS
    ''' is False. Every exception is caught and logged with status 3.99, so callers never see one.
    ''' </summary>
    Private Sub NFeConsultaCadastro(ByVal strTemplate As String)
        ' cUFWS is overwritten with the query's state for the duration of the call; keeping the
        ' old value lets the Finally block restore it after success, early exit or exception
        ' alike.
        Dim OldcodUF As String = Me.cUFWS
        Try
            Dim wsCadastro As NFeWebService200
            Dim Id As String
            Dim DataHora As String
            Dim NomeXML As String
            Dim cUFAutor As String
            Dim Receipt As String

            wsCadastro = New NFeWebService200
            Id = ""
            DataHora = ""
            NomeXML = ""
            Receipt = ""
            cUFAutor = ""

            ' Only the first UF element is read. If tmpXML has none, Item(0) is Nothing and the
            ' InnerText access throws, which ends in the Catch as status 3.99.
            Select Case tmpXML.GetElementsByTagName("UF").Item(0).InnerText
                ' States in this list are rejected before any network call; the exception message
                ' is what the Catch passes to OnSQLFase.
                Case "AC", "AL", "AM", "AP", "DF", "MS", "PB", "RJ", "RO", "RR", "SC", "SE", "TO", "ES", "MA", "PA", "PI"
                    Throw New System.Exception("A UF de consulta não possui Webservice (NfeConsultaCadastro)")
            End Select

            ' The value returned for the abbreviation drives both the service's origin and cUFWS,
            ' so the request goes to the state being queried.
            cUFAutor = WebServices.GetCodUF(tmpXML.GetElementsByTagName("UF").Item(0).InnerText)
            Me.cUFWS = cUFAutor
            With wsCadastro
                .cUFOrigem = cUFAutor
                .wsTimeOut = Me._wsTimeOut
            End With

            If blnSendWS = True Then
                ' A return value above zero counts as a send failure: it is logged with status 3
                ' and the method returns without saving anything. After a successful call, Id is
                ' used as the response text, both for saving and for the on_receive log.
                If wsCadastro.NFeConsultaCadastro(tmpXML.OuterXml, Id, DataHora, NomeXML, Receipt) > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar o XML [" & strTemplate & "]", DataHora, tmpXML.OuterXml)
                    Exit Sub
                End If
                ' The response is saved before the success logs; if saving throws, the Catch logs
                ' 3.99 and neither on_send nor on_receive is written.
                GravarRespostasXML(tmpXML.OuterXml, Id)
                OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", DataHora, tmpXML.OuterXml)
                OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML Recebido com sucesso [" & strTemplate & "]", DataHora, Id)
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If

        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção  [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        Finally
            Me.cUFWS = OldcodUF
        End Try
    End Sub

    ''' <summary>
    ''' Turns an accepted web service response into a processed document and hands it to
    ''' GravarProtocolos. Returns True when no exception occurs, including for unrecognized
    ''' responses or rejected statuses, which write nothing. On an exception it sets protXML to a
    ''' marker and strErrMSG to the message, and returns False. A disabling reply without status 102
    ''' also returns False, but leaves strErrMSG unchanged.
    ''' </summary>
    Private Function GerarProtocolo(ByVal XML As String, ByRef strErrMSG As String) As Boolean
        Dim xmlRet As System.Xml.XmlDocument
        Dim XMLp As angXML
        Dim Id, Versao, DataHora, Chave, rec_NOMEXML, Protocolo, XMLProtocolo As String
        Dim anoInutilizacao, cnpj, mod_, serie, numNFIni, numNFFin, Arquivo, Retorno As String
        Dim cUf As String
        Try
            xmlRet = New System.Xml.XmlDocument
            XMLp = New angXML
            XMLProtocolo = ""
            Id = ""
            DataHora = ""
            Protocolo = ""
            Versao = ""

            With xmlRet
                .LoadXml(XML)

                ' The response type is found by testing tag presence in this order, and the first
                ' match wins.
                If .GetElementsByTagName("retConsReciNFe").Count > 0 Then
                    ' Item(1) is the second cStat in document order and is read as the status of
                    ' the first invoice protocol. Only protNFe Item(0) is used, so later protocols
                    ' in the same reply are not processed here.
                    If .GetElementsByTagName("cStat").Item(0).InnerText = "104" Then 'Lote Processado
                        Select Case .GetElementsByTagName("cStat").Item(1).InnerText
                            Case "100", "150" 'NFe Autorizada
                                Versao = .GetElementsByTagName("retConsReciNFe").Item(0).Attributes("versao").Value
                                Protocolo = .GetElementsByTagName("protNFe").Item(0).OuterXml
                                ' The "-nfe" suffix matches the name GetXMLFileNamePed gives a
                                ' saved NFe request, which is how RetornaXML finds the original
                                ' invoice.
                                Id = .GetElementsByTagName("chNFe").Item(0).InnerText & "-nfe"
                                ' Replacing T with a space lets CDate in RetornaXML parse the
                                ' receipt time. For example, a value shaped yyyy-MM-ddTHH:mm:ss
                                ' becomes yyyy-MM-dd HH:mm:ss and selects the yyyyMM folder.
                                DataHora = .GetElementsByTagName("dhRecbto").Item(0).InnerText.Replace("T", " ")
                                XMLProtocolo = RetornaXML(Id, DataHora)

                                ' xmlRet now holds the saved request instead of the response, so
                                ' any later read through the With block would come from the
                                ' request.
                                xmlRet.LoadXml(XMLProtocolo)
                                XMLProtocolo = xmlRet.GetElementsByTagName("NFe").Item(0).OuterXml

                                ' The output root gets the response's versao and the configured
                                ' namespace, then the request node and the response protocol as
                                ' children, in that order; GravarProtocolos relies on that order.
                                With XMLp
                                    .Create()
                                    .Add.Group("/nfeProc", False)
                                    .Add.Att("/nfeProc/@versao", Versao)
                                    .Add.Att("/nfeProc/@xmlns", GetConfig("nfe.namespace"))
                                    .Add.Node("/nfeProc", XMLProtocolo)
                                    .Add.Node("/nfeProc", Protocolo)
                                    GravarProtocolos(.XML)
                                End With

                        End Select
                    End If
                ' In a situation reply the first cStat is the reply's own status, and it selects
                ' between the authorized and cancelled branches.
                ElseIf .GetElementsByTagName("retConsSitNFe").Count > 0 Then
                    Versao = .GetElementsByTagName("retConsSitNFe").Item(0).Attributes("versao").Value
                    Select Case .GetElementsByTagName("cStat").Item(0).InnerText
                        Case "100", "150"
                            Protocolo = .GetElementsByTagName("protNFe").Item(0).OuterXml
                            Id = .GetElementsByTagName("chNFe").Item(0).InnerText & "-nfe"
                            DataHora = .GetElementsByTagName("dhRecbto").Item(0).InnerText.Replace("T", " ")
                            XMLProtocolo = RetornaXML(Id, DataHora)
                            xmlRet.LoadXml(XMLProtocolo)
                            XMLProtocolo = xmlRet.GetElementsByTagName("NFe").Item(0).OuterXml
                            With XMLp
                                .Create()
                                .Add.Group("/nfeProc", False)
                                .Add.Att("/nfeProc/@versao", Versao)
                                .Add.Att("/nfeProc/@xmlns", GetConfig("nfe.namespace"))
                                .Add.Node("/nfeProc", XMLProtocolo)
                                .Add.Node("/nfeProc", Protocolo)
                                GravarProtocolos(.XML)
                            End With
                        ' Here the cancellation answer is embedded in the situation reply. The
                        ' "-ped-can" suffix matches the name GetXMLFileNamePed gives a cancNFe
                        ' request.
                        Case "101", "151"
                            Protocolo = .GetElementsByTagName("retCancNFe").Item(0).OuterXml
                            Id = .GetElementsByTagName("chNFe").Item(0).InnerText & "-ped-can"
                            DataHora = .GetElementsByTagName("dhRecbto").Item(0).InnerText.Replace("T", " ")
                            XMLProtocolo = RetornaXML(Id, DataHora)

                            xmlRet.LoadXml(XMLProtocolo)
                            XMLProtocolo = xmlRet.GetElementsByTagName("cancNFe").Item(0).OuterXml

                            With XMLp
                                .Create()
                                .Add.Group("/procCancNFe", False)
                                .Add.Att("/procCancNFe/@versao", Versao)
                                .Add.Att("/procCancNFe/@xmlns", GetConfig("nfe.namespace"))
                                .Add.Node("/procCancNFe", XMLProtocolo)
                                .Add.Node("/procCancNFe", Protocolo)
                                GravarProtocolos(.XML)
                            End With

                    End Select
                ' A direct cancellation reply is handled like the embedded one, but its versao
                ' comes from retCancNFe itself.
                ElseIf .GetElementsByTagName("retCancNFe").Count > 0 Then
                    Select Case .GetElementsByTagName("cStat").Item(0).InnerText
                        Case "101", "151"
                            Versao = .GetElementsByTagName("retCancNFe").Item(0).Attributes("versao").Value
                            Protocolo = .GetElementsByTagName("retCancNFe").Item(0).OuterXml
                            Id = .GetElementsByTagName("chNFe").Item(0).InnerText & "-ped-can"
                            DataHora = .GetElementsByTagName("dhRecbto").Item(0).InnerText.Replace("T", " ")
                            XMLProtocolo = RetornaXML(Id, DataHora)

                            xmlRet.LoadXml(XMLProtocolo)
                            XMLProtocolo = xmlRet.GetElementsByTagName("cancNFe").Item(0).OuterXml

                            With XMLp
                                .Create()
                                .Add.Group("/procCancNFe", False)
                                .Add.Att("/procCancNFe/@versao", Versao)
                                .Add.Att("/procCancNFe/@xmlns", GetConfig("nfe.namespace"))
                                .Add.Node("/procCancNFe", XMLProtocolo)
                                .Add.Node("/procCancNFe", Protocolo)
                                GravarProtocolos(.XML)
                            End With
                    End Select
                ' Only status 102 is processed. The file name of the saved disabling request is
                ' rebuilt from the reply's fields, because the reply carries no single key.
                ElseIf .GetElementsByTagName("retInutNFe").Count > 0 Then
                    If .GetElementsByTagName("cStat").Item(0).InnerText = "102" Then
                        cnpj = ""
                        Versao = .GetElementsByTagName("retInutNFe").Item(0).Attributes("versao").Value
                        Protocolo = .GetElementsByTagName("retInutNFe").Item(0).OuterXml

                        cUf = .GetElementsByTagName("cUF").Item(0).InnerText
                        anoInutilizacao = .GetElementsByTagName("ano").Item(0).InnerText
                        mod_ = .GetElementsByTagName("mod").Item(0).InnerText
                        serie = .GetElementsByTagName("serie").Item(0).InnerText
                        numNFIni = .GetElementsByTagName("nNFIni").Item(0).InnerText
                        numNFFin = .GetElementsByTagName("nNFFin").Item(0).InnerText
                        ' CNPJ is preferred over CPF. If neither exists, cnpj stays empty and CLng
                        ' throws, which ends in the Catch.
                        If .GetElementsByTagName("CNPJ").Count > 0 Then
                            cnpj = .GetElementsByTagName("CNPJ").Item(0).InnerText
                        ElseIf .GetElementsByTagName("CPF").Count > 0 Then
                            cnpj = .GetElementsByTagName("CPF").Item(0).InnerText
                        End If
                        ' Each part is zero-padded to a fixed width. For example, serie "1"
                        ' becomes "001", nNFIni "15" becomes "000000015", and an 11-digit CPF gets
                        ' three leading zeros. The concatenation must match, character for
                        ' character, the infInut Id without "ID" that GetXMLFileNamePed used.
                        cUf = Format(CInt(cUf), "00")
                        anoInutilizacao = Format(CInt(anoInutilizacao), "00")
                        cnpj = Format(CLng(cnpj), "00000000000000")
                        mod_ = Format(CInt(mod_), "00")
                        serie = Format(CInt(serie), "000")
                        numNFIni = Format(CInt(numNFIni), "000000000")
                        numNFFin = Format(CInt(numNFFin), "000000000")

                        Id = cUf & anoInutilizacao & cnpj & mod_ & serie & numNFIni & numNFFin & "-ped-inu"

                        DataHora = .GetElementsByTagName("dhRecbto").Item(0).InnerText.Replace("T", " ")
                        XMLProtocolo = RetornaXML(Id, DataHora)

                        xmlRet.LoadXml(XMLProtocolo)
                        XMLProtocolo = xmlRet.GetElementsByTagName("inutNFe").Item(0).OuterXml

                        With XMLp
                            .Create()
                            .Add.Group("/procInutNFe", False)
                            .Add.Att("/procInutNFe/@versao", Versao)
                            .Add.Att("/procInutNFe/@xmlns", GetConfig("nfe.namespace"))
                            .Add.Node("/procInutNFe", XMLProtocolo)
                            .Add.Node("/procInutNFe", Protocolo)
                            GravarProtocolos(.XML)
                        End With
                    Else
                        ' Leaves with the default False and without setting strErrMSG.
                        Exit Function
                    End If
                ' Requires the batch status 128 and, in the second cStat, the event status 135.
                ' The "-cce" suffix matches a saved single "evento" request; an "envEvento" batch
                ' was saved as "-env-lot-cce" and would not be found.
                ElseIf .GetElementsByTagName("retEnvEvento").Count > 0 Then
                    If .GetElementsByTagName("cStat").Item(0).InnerText = "128" AndAlso .GetElementsByTagName("cStat").Item(1).InnerText = "135" Then
                        Versao = .GetElementsByTagName("retEnvEvento").Item(0).Attributes("versao").Value
                        Protocolo = .GetElementsByTagName("retEvento").Item(0).OuterXml

                        Id = .GetElementsByTagName("chNFe").Item(0).InnerText & "-cce"
                        DataHora = .GetElementsByTagName("dhRegEvento").Item(0).InnerText.Replace("T", " ")
                        XMLProtocolo = RetornaXML(Id, DataHora)

                        xmlRet.LoadXml(XMLProtocolo)
                        XMLProtocolo = xmlRet.GetElementsByTagName("evento").Item(0).OuterXml

                        With XMLp
                            .Create()
                            .Add.Group("/procEventoNFe", False)
                            .Add.Att("/procEventoNFe/@versao", Versao)
                            .Add.Att("/procEventoNFe/@xmlns", GetConfig("nfe.namespace"))
                            .Add.Node("/procEventoNFe", XMLProtocolo)
                            .Add.Node("/procEventoNFe", Protocolo)
                            GravarProtocolos(.XML)
                        End With
                    End If
                End If
            End With
            ' Reached by every branch that does not leave early, even when nothing was written.
            GerarProtocolo = True
        Catch ex As Exception
            ' Marks protXML so callers reading it can tell that the last generation failed.
            protXML = "[HouveUmErroAoGerarProtocolo]"
            strErrMSG = "GerarProtocolo:" & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Names the processed document after a protocol number, its version and its kind, then writes
    ''' the same text to the repository and to the protocol folder. Any failure is rethrown with a
    ''' prefix, so GerarProtocolo reports it through strErrMSG.
    ''' </summary>
    Private Sub GravarProtocolos(ByVal XML As String)
        Dim sw, strNomeXMLTmp As String
        Dim XML_tmp As System.Xml.XmlDocument
        Dim arqXML, Path As System.IO.StreamWriter
        Dim versao As String
        Try
            XML_tmp = New System.Xml.XmlDocument
            strNomeXMLTmp = ""
            versao = ""

            With XML_tmp
                .LoadXml(XML)

                ' The root is taken as the second top-level node, which holds when one node, such
                ' as a declaration, precedes it. With no such node, NextSibling is Nothing and
                ' .Name throws.
                Select Case .FirstChild.NextSibling.Name
                    Case "nfeProc"
                        versao = .GetElementsByTagName("nfeProc").Item(0).Attributes("versao").Value
                        strNomeXMLTmp = .GetElementsByTagName("nProt").Item(0).InnerText
                        strNomeXMLTmp &= "_v" & versao & "_procNFe"
                    Case "procCancNFe"
                        versao = .GetElementsByTagName("retCancNFe").Item(0).Attributes("versao").Value
                        ' Uses the second nProt in document order; GerarProtocolo places the
                        ' request node before retCancNFe, so this is the one from the cancellation
                        ' answer.
                        strNomeXMLTmp = .GetElementsByTagName("nProt").Item(1).InnerText
                        strNomeXMLTmp &= "_v" & versao & "_procCancNFe"
                    Case "procInutNFe"
                        versao = .GetElementsByTagName("retInutNFe").Item(0).Attributes("versao").Value
                        strNomeXMLTmp = .GetElementsByTagName("nProt").Item(0).InnerText
                        strNomeXMLTmp &= "_v" & versao & "_procInutNFe"
                    Case "procEventoNFe" 'Carta de Correção
                        versao = .GetElementsByTagName("procEventoNFe").Item(0).Attributes("versao").Value
                        strNomeXMLTmp = .GetElementsByTagName("nProt").Item(0).InnerText
                        strNomeXMLTmp &= "_v" & versao & "_procCCeNFe"
                End Select
                ' protXML is updated before the writes, so it holds the new document even if a
                ' write then fails.
                protXML = .OuterXml
            End With

            'repositório
            Path = System.IO.File.CreateText(CreateDateDir(FolderPattern(GetConfig("caminhos.repositorio"))) & strNomeXMLTmp & ".xml")
            ' CreateText overwrites any existing file with the same name, so reprocessing the same
            ' protocol replaces the earlier copy.
            Path.Write(protXML)
            Path.Close()
            Path = Nothing

            'pasta de XMLs de protocolos
            Path = System.IO.File.CreateText(CreateDateDir(FolderPattern(GetConfig("caminhos.protocolos"))) & strNomeXMLTmp & ".xml")
            ' The second copy goes to the configured protocol folder, under the same file name.
            Path.Write(protXML)
            Path.Close()
            Path = Nothing

        Catch ex As Exception
            Throw New Exception("GravarProtocolos:Erro: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a saved file by name. It tries pasta\yyyyMM\Arquivo.xml first, where yyyyMM comes from
    ''' Data, then each immediate subfolder of the repository in the order GetDirectories returns
    ''' them. The first match is returned. Any failure, including not finding the file, is rethrown
    ''' with a "RetornaXML:" prefix.
    ''' </summary>
    Private Function RetornaXML(ByVal Arquivo As String, ByVal Data As String) As String
        Dim NomeXML As String
        Dim AnoMes, pasta As String
        Dim XML_, sXML_ As String
        Try
            pasta = FolderPattern(GetConfig("caminhos.repositorio"))
            ' Data must be a date CDate can parse under the current culture; otherwise the
            ' conversion throws before any file is searched.
            AnoMes = Format(CDate(Data), "yyyyMM")
            NomeXML = pasta & "\" & AnoMes & "\" & Arquivo & ".xml"
            If System.IO.File.Exists(NomeXML) Then
                With New System.IO.StreamReader(NomeXML)
                    XML_ = .ReadToEnd
                    .Close()
                End With
                Return XML_
            Else
                'Pesquisar nas demais pastas
                For Each sPath As String In System.IO.Directory.GetDirectories(pasta)
                    ' This fallback covers a request saved in a month other than the response
                    ' date; the search goes only one folder level deep.
                    NomeXML = sPath & "\" & Arquivo & ".xml"
                    If System.IO.File.Exists(NomeXML) Then
                        With New System.IO.StreamReader(NomeXML)
                            sXML_ = .ReadToEnd
                            .Close()
                        End With
                        Return sXML_
                    End If
                Next
            End If
            ' Thrown inside the Try, so it reaches the caller as "RetornaXML:FileNotFound:...".
            Throw New Exception("FileNotFound:" & Arquivo & ".xml")
        Catch ex As Exception
            Throw New Exception("RetornaXML:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Saves tmpXML in the dated repository folder under the name GetXMLFileNamePed derives; if
    ''' that name is empty, the file is just ".xml".
    ''' </summary>
    Private Sub GravarPedidosXML()
        Dim sw As String
        Dim arqXML, Path As System.IO.StreamWriter
        Try
            'Repositório
            Path = System.IO.File.CreateText(CreateDateDir(FolderPattern(GetConfig("caminhos.repositorio"))) & GetXMLFileNamePed() & ".xml")
            ' Writes the request exactly as held in tmpXML; GerarProtocolo later reloads this text
            ' through RetornaXML.
            Path.Write(tmpXML.OuterXml)
            Path.Close()
            Path = Nothing

        Catch ex As Exception
            Throw New Exception("ErroGravarXML: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a request's file name from its root element plus a kind suffix. An unrecognized root
    ''' yields an empty string. Errors are reported through SendError and also yield an empty
    ''' string, so saving goes on under an empty name.
    ''' </summary>
    Private Function GetXMLFileNamePed() As String
        Dim sName As String
        Try
            sName = ""
            With tmpXML
                Select Case .FirstChild.NextSibling.Name
                    Case "NFe"
                        ' The infNFe Id minus "NFe" leaves the access key, so the name becomes key
                        ' & "-nfe", the same Id GerarProtocolo builds from chNFe.
                        sName = .GetElementsByTagName("infNFe").Item(0).Attributes("Id").Value.Replace("NFe", "")
                        sName &= "-nfe"
                    Case "enviNFe"
                        sName = .GetElementsByTagName("idLote").Item(0).InnerText
                        sName &= "-env-lot"
                    Case "consReciNFe"
                        sName = .GetElementsByTagName("nRec").Item(0).InnerText
                        sName &= "-ped-rec"
                    Case "consSitNFe"
                        sName = .GetElementsByTagName("chNFe").Item(0).InnerText
                        sName &= "-ped-sit"
                    Case "cancNFe"
                        sName = .GetElementsByTagName("chNFe").Item(0).InnerText
                        sName &= "-ped-can"
                    Case "inutNFe"
                        ' The infInut Id minus "ID" is the fixed-width string GerarProtocolo
                        ' rebuilds from the disabling reply.
                        sName = .GetElementsByTagName("infInut").Item(0).Attributes("Id").Value.Replace("ID", "")
                        sName &= "-ped-inu"
                    Case "consStatServ"
                        ' A timestamp to the second; two status requests in the same second get
                        ' the same name, and the later one overwrites the earlier.
                        sName = Format(Now, "yyyyMMddTHHmmss")
                        sName &= "-ped-sta"
                    ' A single event and an event batch get different suffixes, and only "-cce" is
                    ' looked up by GerarProtocolo.
                    Case "evento"
                        sName = .GetElementsByTagName("chNFe").Item(0).InnerText
                        sName &= "-cce"
                    Case "envEvento"
                        sName = .GetElementsByTagName("chNFe").Item(0).InnerText
                        sName &= "-env-lot-cce"
                    Case "ConsCad"
                        ' The registry query is named after the document it asks about, chosen by
                        ' DoctoConsCad.
                        sName = DoctoConsCad(.OuterXml)
                        sName &= "-cons-cad"
                End Select
            End With
            GetXMLFileNamePed = sName

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            GetXMLFileNamePed = ""
        End Try
    End Function

    ''' <summary>
    ''' Saves a response in the dated repository folder, named after its root element and a key. For
    ''' some response kinds or statuses, the key is read from the request XMLEnv instead, after
    ''' reloading xmlTemp with it.
    ''' </summary>
    Private Sub GravarRespostasXML(ByVal XMLEnv As String, ByVal XMLRet As String)
        Dim arquivo, Secao, sNome, sTeste As String
        Dim xmlTemp As System.Xml.XmlDocument
        Dim arqXML, Path As System.IO.StreamWriter
        Try
            xmlTemp = New System.Xml.XmlDocument : Secao = ""

            With xmlTemp
                .LoadXml(XMLRet)

                ' Unlike the request naming, this checks FirstChild itself, so a response that
                ' starts with a declaration matches no case and is saved as ".xml".
                Select Case .FirstChild.Name
                    Case "retEnviNFe"
                        ' The batch id is taken from the request, so xmlTemp holds the request
                        ' from here on.
                        .LoadXml(XMLEnv)
                        Secao = .GetElementsByTagName("idLote").Item(0).InnerText
                        Secao &= "-rec"
                    Case "retConsReciNFe"
                        Secao = .GetElementsByTagName("nRec").Item(0).InnerText
                        Secao &= "-pro-rec"
                    Case "retConsSitNFe"
                        Secao = .GetElementsByTagName("chNFe").Item(0).InnerText
                        Secao &= "-sit"
                    Case "retCancNFe"
                        sNome = .GetElementsByTagName("cStat").Item(0).InnerText
                        ' On status 101 the key comes from the response; otherwise it is read from
                        ' the request.
                        If sNome = "101" Then
                            Secao = .GetElementsByTagName("chNFe").Item(0).InnerText
                        Else
                            .LoadXml(XMLEnv)
                            Secao = .GetElementsByTagName("chNFe").Item(0).InnerText
                        End If
                        Secao &= "-can"
                    Case "retInutNFe"
                        .LoadXml(XMLEnv)
                        Secao = .GetElementsByTagName("infInut").Item(0).Attributes("Id").Value.Replace("ID", "")
                        Secao &= "-inu"
                    Case "retConsStatServ"
                        Secao = Format(Now, "yyyyMMddTHHmmss")
                        Secao &= "-sta"
                    Case "retEnvEvento"
                        sTeste = .GetElementsByTagName("cStat").Item(0).InnerText
                        ' Statuses 135 and 136 take the key from the response; any other status
                        ' reads it from the request.
                        If sTeste = "135" OrElse sTeste = "136" Then
                            Secao = .GetElementsByTagName("chNFe").Item(0).InnerText
                        Else
                            .LoadXml(XMLEnv)
                            Secao = .GetElementsByTagName("chNFe").Item(0).InnerText
                        End If
                        Secao &= "-ret-env-ev"
                    Case "retConsCad"
                        Secao = DoctoConsCad(.OuterXml)
                        Secao &= "-ret-cons-cad"
                End Select
            End With
            'repositorio
            Path = System.IO.File.CreateText(CreateDateDir(FolderPattern(GetConfig("caminhos.repositorio"))) & Secao & ".xml")
            ' The raw response text is written, not xmlTemp, which may by now hold the request.
            Path.Write(XMLRet)
            Path.Close()
            Path = Nothing

        Catch ex As Exception
            Throw New Exception("GravarRespostasXML:Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the document a registry message refers to: the first CNPJ, else CPF, else IE. With
    ''' none present it returns 14 zeros, and if strXML cannot be parsed it returns an empty string.
    ''' </summary>
    Private Function DoctoConsCad(ByVal strXML As String) As String
        Dim xmlTemp As System.Xml.XmlDocument
        Try
            xmlTemp = New System.Xml.XmlDocument

            With xmlTemp
                .LoadXml(strXML)
                If .GetElementsByTagName("CNPJ").Count > 0 Then
                    Return .GetElementsByTagName("CNPJ").Item(0).InnerText
                ElseIf .GetElementsByTagName("CPF").Count > 0 Then
                    Return .GetElementsByTagName("CPF").Item(0).InnerText
                ElseIf .GetElementsByTagName("IE").Count > 0 Then
                    Return .GetElementsByTagName("IE").Item(0).InnerText
                End If
            End With
            '14 zeros
            DoctoConsCad = StrDup(14, "0")
        Catch ex As Exception
            DoctoConsCad = ""
        End Try
    End Function

    ''' <summary>
    ''' Computes a modulo-11 check digit. Digits are weighted 2 to 9 from the rightmost one, cycling
    ''' back to 2, and K is 11 minus the weighted total mod 11, with 10 and 11 mapped to 0. Example
    ''' "123": 3*2 + 2*3 + 1*4 = 16, 16 mod 11 = 5, 11 - 5 = 6, so it returns "6". An empty string
    ''' gives 0, and a non-digit makes CInt throw.
    ''' </summary>
    Private Shared Function CalculaModulo11(ByVal strPreChave As String) As String
        Dim M, K As Integer
        Dim I As Integer = 2
        Dim Total As Integer
        For M = Len(strPreChave) To 1 Step -1
            ' The weight resets to 2 after reaching 9, so a long key is weighted 2..9, 2..9 and so
            ' on.
            I = IIf(I > 9, 2, I)
            K = CInt(Mid(strPreChave, M, 1))
            Total += K * I
            I += 1
        Next
        K = 11 - (Total Mod 11)
        ' A result of 10 or 11 cannot be a single digit, so both become 0.
        If K >= 10 Then K = 0
        Return CStr(K)
    End Function

End Class
