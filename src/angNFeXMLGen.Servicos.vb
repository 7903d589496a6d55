' Sends the document held in tmpXML to one NF-e web service operation through NFeWebService200,
' and runs user-configured SQL triggers at each phase of that exchange. Each service method checks
' blnSendWS, calls one operation and treats a return above zero as failure. On success, all but
' NFeConsultaChaveExterna store the response with GravarRespostasXML, and several also extract a
' protocol with GerarProtocolo. They then fire the send, receive and protocol-error phases through
' OnSQLFase. OnSQLFase picks the phase's SQL from Gatilhos.Search, fills its placeholders (partly
' through XMLtoSQL) and hands it to ReproIF. Every OnSQLFase call and every unsent run ends in
' SetOnDebug, which overwrites lstOnDebug with the latest phase.
Partial Public Class angNFeXMLGen
    '/// <summary>
    '/// Fase algum gatilho.
    '/// </summary>
    '/// <param name="strCodError">String que indica se der erro.</param>
    '/// <param name="TriggerName">Nome do gatilho chamador.</param>
    Private Sub OnSQLFase(ByVal TriggerName As String, ByVal OnErrorType As OnSQLTypes, Optional ByVal strCodError As String = "0", Optional ByVal strMenssagem As String = "", Optional ByVal strExMessage As String = "", Optional ByVal strCurrentXML As String = "")
        ' Stays empty unless a Case below assigns trigger SQL. A phase with no SQL, such as
        ' on_routines or any type not listed, therefore ends at the empty check below.
        Dim strReturnTrigger As String = ""
        Dim strFasePosGatilho As String
        Dim strVar As String
        Dim result As String
        Dim i As Integer
        Try
            ' Looks up TriggerName on Gatilhos.Search before any of its strSQL fields are read.
            ' The phase SQL taken below comes from that same object after this call.
            Gatilhos.Search.Item(TriggerName)
            Select Case OnErrorType
                Case Is = OnSQLTypes.on_routines
                    strFasePosGatilho = "xxxx"
                Case Is = OnSQLTypes.on_create_error
                    strReturnTrigger = Gatilhos.Search.strSQLonCreateError
                    strFasePosGatilho = "ErroAoCriar"
                Case Is = OnSQLTypes.on_sign_error
                    strReturnTrigger = Gatilhos.Search.strSQLonSignError
                    strFasePosGatilho = "ErroAoAssinar"
                Case Is = OnSQLTypes.on_validate_error
                    strReturnTrigger = Gatilhos.Search.strSQLonValidateError
                    strFasePosGatilho = "ErroAoValidar"
                Case Is = OnSQLTypes.on_send
                    strReturnTrigger = Gatilhos.Search.strSQLonSend
                    strFasePosGatilho = "EnviadoComSucesso"
                Case Is = OnSQLTypes.on_send_error
                    strReturnTrigger = Gatilhos.Search.strSQLonSendError
                    strFasePosGatilho = "ErroAoEnviar"
                Case Is = OnSQLTypes.on_receive
                    strReturnTrigger = Gatilhos.Search.strSQLonReceive
                    strFasePosGatilho = "AoReceber"
                Case Is = OnSQLTypes.on_protocol_error
                    strReturnTrigger = Gatilhos.Search.strSQLonProtocolError
                    strFasePosGatilho = "ErroAoGerarProtocolo"
            End Select

            ' Returning from inside Try still runs the Finally block. So even when the phase has
            ' no SQL, an error code is still reported and lstOnDebug is still overwritten.
            If strReturnTrigger.Trim = System.String.Empty Then
                Return
            End If
            ' The string code is compared numerically. Success calls pass "0" and skip the {err.*}
            ' and {@variable} substitution here, while "3", "3.99" and "4" enter it.
            If strCodError > 0 Then
                ' Single quotes are doubled so the values can sit inside SQL string literals. For
                ' example, it's becomes it''s.
                strReturnTrigger = strReturnTrigger.Replace("{err.cod}", strCodError.Replace("'", "''"))
                strReturnTrigger = strReturnTrigger.Replace("{err.msg}", strMenssagem.Replace("'", "''"))
                strReturnTrigger = strReturnTrigger.Replace("{err.det}", strExMessage.Replace("'", "''"))
                ' Each lstVariaveis entry supplies its name at index 0, and its placeholder takes
                ' the form {@name}.
                For i = 0 To lstVariaveis.Count - 1
                    strVar = "{@" & lstVariaveis.Item(i)(0) & "}"
                    ' GetVal is called only for variables whose placeholder is found at an index
                    ' above zero in the SQL text.
                    If strReturnTrigger.IndexOf(strVar) > 0 Then
                        result = GetVal(strVar)
                        strReturnTrigger = Replace(strReturnTrigger, strVar, result.Replace("'", "''"))
                    End If
                Next
            End If
            ' Fills the remaining placeholders ({xml}, {protocolo}, XPath expressions and {@...})
            ' from the XML current for this phase.
            strReturnTrigger = XMLtoSQL(strReturnTrigger, strCurrentXML)
            ' Hands the finished SQL and the phase label chosen above to ReproIF.
            ReproIF(strReturnTrigger, strFasePosGatilho)
        Catch ex As Exception
            ' Reports the exception under the trigger's name. It then forces code "9", so the
            ' Finally block reports a second time and records the failure in lstOnDebug.
            SendError(ex.Message,
                  ex.StackTrace,
                  blnSilentModeError, TriggerName,
                  "Erro em DML deve ser verificado pelo usuário.", "")
            strCodError = "9"
            strMenssagem = "Erro ao efetuar SQLPosGatilho"
        Finally
            ' This is a string comparison. "0" is not greater than "0", while "3", "3.99", "4" and
            ' "9" all are, so only those codes send an error report.
            If (strCodError > "0") Then
                SendError(strExMessage, "",
                  blnSilentModeError, TriggerName,
                  "Erro deve ser verificado pelo usuário.", strCodError)
            End If
            ' Records the field strTriggerDMLs as the SQL, not the local strReturnTrigger built
            ' above.
            SetOnDebug(TriggerName, strCodError, strMenssagem, strExMessage, strTriggerDMLs, strCurrentXML)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the contents of lstOnDebug with exactly six entries in a fixed order: trigger name,
    ''' code, message, exception text, SQL and XML. Readers must index it by position.
    ''' </summary>
    Private Sub SetOnDebug(ByVal TriggerName As String, Optional ByVal strCodError As String = "0", Optional ByVal strMenssagem As String = "", Optional ByVal strExMessage As String = "", Optional ByVal strSQL As String = "", Optional ByVal strCurrentXML As String = "")
        lstOnDebug.Clear()
        lstOnDebug.Add(TriggerName)
        lstOnDebug.Add(strCodError)
        lstOnDebug.Add(strMenssagem)
        lstOnDebug.Add(strExMessage)
        lstOnDebug.Add(strSQL)
        lstOnDebug.Add(strCurrentXML)
    End Sub
    '/// <summary>
    '/// Efetua diversas ações no SQL.
    '/// </summary>
    '/// <param name="SQL">String com o SQL.</param>
    '/// <param name="XML">BDA do XML respectivo.</param>
    '/// <returns>Retorna um SQL atualizado do Gatilho.</returns>
    Private Function XMLtoSQL(ByVal SQL As String, ByVal XML As String) As String
        'Trazer o XML para o SQL Post Trigger
        Dim blnParserTrigger As Boolean
        ' Declared outside the Try so the NullReferenceException handler can mark the XPath
        ' placeholder that was being processed.
        Dim strValStr As String = ""
        Try
            ' With no XML there is nothing to read from, so only ConvertVarToValue is applied and
            ' the brace scan is skipped.
            If modFuncoes.IsEmpty(XML) Then
                Return ConvertVarToValue(SQL)
            End If
            Dim strVal As String = ""
            Dim strResp As String = ""
            Dim lst As New ArrayList
            Dim l As Integer = SQL.Length
            Dim c As String
            ' Scans character by character, collecting the text between each "{" and the next "}".
            ' For "x='{/NFe/infNFe/ide/nNF}' and k={@id}" this yields "/NFe/infNFe/ide/nNF" and
            ' "@id". A "}" with no open brace is ignored, and an unclosed "{" at the end adds
            ' nothing.
            For i As Integer = 0 To l - 1
                c = SQL.Substring(i, 1)
                If c = "{" Then
                    ' A second "{" before a "}" does not clear strVal, so "{a{b}" collects "ab".
                    blnParserTrigger = True
                ElseIf c = "}" Then
                    If blnParserTrigger Then
                        lst.Add(strVal)
                        strVal = String.Empty
                    End If
                    blnParserTrigger = False
                ElseIf blnParserTrigger Then
                    strVal &= SQL.Substring(i, 1)
                End If
            Next
            ' With no placeholders the SQL is returned as is, and ConvertVarToValue is not applied
            ' on this path.
            If lst.Count = 0 Then
                Return SQL
            End If

            Dim tmpXML As New System.Xml.XmlDocument
            Dim tmpProt As String = protXML
            ' Dropping the default namespace declaration lets unprefixed XPath such as /NFe/infNFe
            ' match elements when the document is loaded below.
            Dim strXML As String = XML.Replace(" xmlns=""http://www.portalfiscal.inf.br/nfe""", "")
            Dim strXPath As String = ""
            Dim tmpXPath As String = ""
            Dim blnHasXPath As Boolean = False
            Dim i1 As Integer
            ' First pass: fills every non-XPath placeholder immediately and only flags XPath ones,
            ' so the XML is parsed only when at least one XPath is present. A repeated name is
            ' harmless, because Replace already swapped every occurrence on its first visit.
            For i1 = 0 To lst.Count - 1
                If lst.Item(i1) = "xml" Then
                    ' Inserts the XML as received, with its namespace still present, and with
                    ' quotes doubled.
                    SQL = SQL.Replace("{xml}", XML.Replace("'", "''"))
                ElseIf lst.Item(i1) = "protocolo" Then
                    tmpProt = tmpProt.Replace("'", "''")
                    SQL = SQL.Replace("{protocolo}", tmpProt)
                ElseIf lst.Item(i1) Like "/*" Then
                    blnHasXPath = True
                ElseIf lst.Item(i1) Like "@*" Then
                    strXPath = "{" & lst.Item(i1) & "}"
                    tmpXPath = GetVal(strXPath)
                    SQL = SQL.Replace(strXPath, tmpXPath.Replace("'", "''"))
                Else
                    ' Unknown names are rewritten as {ComandoNaoListado:name} so they stay visible
                    ' in the resulting SQL instead of disappearing.
                    SQL = SQL.Replace("{" & lst.Item(i1) & "}", "{ComandoNaoListado:" & lst.Item(i1) & "}")
                End If
            Next
            If blnHasXPath Then
                Dim xDoc As System.Xml.XmlDocument = tmpXML
                ' With no resolver, LoadXml does not fetch external DTDs or entities referenced by
                ' the document.
                xDoc.XmlResolver = Nothing
                xDoc.LoadXml(strXML)
                For i1 = 0 To lst.Count - 1
                    Dim blnIsTag As Boolean = False
                    If lst.Item(i1) Like "/*" Then
                        strValStr = lst.Item(i1).ToString.Trim
                        ' Uses the InnerText of the first matching node only. With no match, the
                        ' placeholder {/a/b} becomes {XPathNotFound:/a/b}.
                        If xDoc.SelectNodes(strValStr).Count > 0 Then
                            strResp = xDoc.SelectNodes(strValStr).Item(0).InnerText
                            SQL = SQL.Replace("{" & strValStr & "}", strResp.Replace("'", "''"))
                        Else
                            SQL = SQL.Replace("{" & strValStr & "}", "{XPathNotFound:" & strValStr & "}")
                        End If
                    End If
                Next
                xDoc = Nothing
            End If
            Return SQL
        Catch ex As System.Xml.XPath.XPathException
            SendError(ex.Message, ex.StackTrace,
                    blnSilentModeError,
                    "", "", "")
            Return SQL
        Catch ex As System.NullReferenceException
            SendError(ex.Message, ex.StackTrace,
                    blnSilentModeError,
                    "", "", "")
            ' Marks the placeholder being processed when the failure happened, turning {path} into
            ' {Erro:path}.
            SQL = SQL.Replace("{" & strValStr & "}", "{Erro:" & strValStr & "}")
            Return SQL
        Catch ex As System.Xml.XmlException
            SendError(ex.Message, ex.StackTrace,
                    blnSilentModeError,
                    "", "", "")
            Return SQL
        Catch ex As System.IO.FileNotFoundException
            SendError(ex.Message, ex.StackTrace,
                    blnSilentModeError,
                    "", "", "")
            Return SQL
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace,
                    blnSilentModeError,
                    "", "", "")
            ' Any other failure returns an empty string instead of the partly filled SQL.
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Sends the batch in tmpXML. A service return above zero fires on_send_error with code "3".
    ''' Otherwise the response is stored, then on_send runs with the sent XML and on_receive with
    ''' the response. No protocol is extracted here.
    ''' </summary>
    Private Sub NFeEnviarLote(ByVal strTemplate As String)
        Try
            Dim newNFeWS As New NFeWebService200
            Dim aReturnString As String = ""
            Dim aErrorString As String = ""
            Dim aStatus As String = ""
            Dim aProtocol As String = ""
            newNFeWS.cUFOrigem = _cUFOrigem
            newNFeWS.wsTimeOut = _wsTimeOut
            ' When sending is disabled, only the debug record is written and no trigger runs.
            If blnSendWS Then
                If newNFeWS.NFeEnviaLote(tmpXML.OuterXml, aReturnString, aErrorString, aStatus, aProtocol) > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar o XML [" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                Else
                    GravarRespostasXML(tmpXML.OuterXml, aReturnString)
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML recebico com sucesso[" & strTemplate & "]", aErrorString, aReturnString)
                End If
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If
        Catch ex As Exception
            ' An exception anywhere above, including inside the service call, fires on_send_error
            ' with code "3.99" and the exception message as detail.
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        End Try
    End Sub
    ''' <summary>
    ''' Queries a receipt. It follows the send pattern but also calls GerarProtocolo on the
    ''' response.
    ''' </summary>
    Private Sub NFeConsultaRecibo(ByVal strTemplate As String)
        Try
            Dim newNFeWS As New NFeWebService200
            Dim aReturnString As String = ""
            Dim aErrorString As String = ""
            Dim aStatus As String = ""
            Dim lRet As Integer
            Dim aProtocol As String = ""
            Dim aProtocolError As String = ""
            Dim blnHasProt As Boolean
            newNFeWS.cUFOrigem = _cUFOrigem
            newNFeWS.wsTimeOut = _wsTimeOut
            If blnSendWS Then
                lRet = newNFeWS.NFeConsultaRecibo(tmpXML.OuterXml, aReturnString, aErrorString, aStatus, aProtocol)
                If lRet > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar XML no gatilho [" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    Exit Sub
                Else
                    GravarRespostasXML(tmpXML.OuterXml, aReturnString)
                    ' The protocol is extracted before the send and receive triggers run. A
                    ' failure is only acted on after both, through on_protocol_error with code "4"
                    ' and the error text GerarProtocolo filled in.
                    blnHasProt = GerarProtocolo(aReturnString, aProtocolError)
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML Recebido com sucesso [" & strTemplate & "]", aErrorString, aReturnString)
                    If blnHasProt = False Then
                        OnSQLFase(strTemplate, OnSQLTypes.on_protocol_error, "4", "Erro ao gerar o protocolo no gatilho [" & strTemplate & "]", aProtocolError, aReturnString)
                    End If
                End If
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If
        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        End Try
    End Sub
    ''' <summary>
    ''' Queries by access key, with the same flow as NFeConsultaRecibo: store the response, extract
    ''' the protocol, fire send and receive, then protocol error if needed.
    ''' </summary>
    Private Sub NFeConsultaChave(ByVal strTemplate As String)
        Try
            Dim aReturnString As String = ""
            Dim aErrorString As String = ""
            Dim aStatus As String = ""
            Dim lRet As Integer
            Dim aProtocol As String = ""
            Dim aProtocolError As String = ""
            Dim newNFeWS As New NFeWebService200
            Dim blnHasProt As Boolean
            newNFeWS.cUFOrigem = _cUFOrigem
            newNFeWS.wsTimeOut = _wsTimeOut
            If blnSendWS Then
                lRet = newNFeWS.NFeConsultaChave(tmpXML.OuterXml, aReturnString, aErrorString, aStatus, aProtocol)
                If lRet > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar o XML [" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    Exit Sub
                Else
                    GravarRespostasXML(tmpXML.OuterXml, aReturnString)
                    blnHasProt = GerarProtocolo(aReturnString, aProtocolError)
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML Recebido com sucesso [" & strTemplate & "]", aErrorString, aReturnString)
                    If blnHasProt = False Then
                        OnSQLFase(strTemplate, OnSQLTypes.on_protocol_error, "4", "Erro ao gerar o protocolo no gatilho [" & strTemplate & "]", aProtocolError, aReturnString)
                    End If
                End If
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If
        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Queries a key issued elsewhere, routing the call by the state prefix taken from the key
    ''' itself. Unlike the other methods it neither stores the response nor extracts a protocol.
    ''' </summary>
    Private Sub NFeConsultaChaveExterna(ByVal strTemplate As String)
        ' The current cUFOrigem, cUFWS and tpAmb properties are saved so the Finally block can
        ' restore them whatever happens.
        Dim cUFOrigem As String = Me.cUFOrigem
        Dim cUFWS As String = Me.cUFWS
        Dim tpAmb As String = Me.tpAmb
        Try
            Dim tempXML As New System.Xml.XmlDocument
            Dim newNFeWS As New NFeWebService200
            Dim aReturnString As String = ""
            Dim aErrorString As String = ""
            Dim aStatus As String = ""
            Dim aProtocol As String = ""
            tempXML.XmlResolver = Nothing
            tempXML.LoadXml(tmpXML.OuterXml)
            Dim strUF As String
            ' Mid is 1-based, so this takes the first two characters of the first chNFe element; a
            ' key starting "35" gives "35". If no chNFe element exists, Item(0) returns Nothing
            ' and the resulting exception reaches the handler below.
            strUF = Mid(tempXML.GetElementsByTagName("chNFe").Item(0).InnerText, 1, 2)
            With Me
                .cUFOrigem = strUF
                .cUFWS = strUF
                ' While the call runs, the environment is forced to "1" and both state properties
                ' are set to the key's prefix.
                .tpAmb = "1"
            End With
            ' The service is routed by the key's prefix instead of _cUFOrigem, which the other
            ' methods use.
            newNFeWS.cUFOrigem = strUF
            newNFeWS.wsTimeOut = _wsTimeOut
            If blnSendWS Then
                If newNFeWS.NFeConsultaChave(tmpXML.OuterXml, aReturnString, aErrorString, aStatus, aProtocol) > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar o XML [" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                Else
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML Recebido com sucesso [" & strTemplate & "]", aErrorString, aReturnString)
                End If
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If
        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        Finally
            ' Restores the values saved before the Try, so the temporary overrides never outlive
            ' this call, even after an exception.
            Me.cUFOrigem = cUFOrigem
            Me.cUFWS = cUFWS
            Me.tpAmb = tpAmb
        End Try
    End Sub

    ''' <summary>
    ''' Sends a cancellation and then follows the stored-response, protocol-extraction and trigger
    ''' sequence shared with NFeConsultaRecibo.
    ''' </summary>
    Private Sub NFeCancela(ByVal strTemplate As String)
        Try
            Dim newNFeWS As New NFeWebService200
            Dim aReturnString As String = ""
            Dim aErrorString As String = ""
            Dim aStatus As String = ""
            Dim lRet As Integer
            Dim aProtocol As String = ""
            Dim aProtocolError As String = ""
            Dim blnHasProt As Boolean
            newNFeWS.cUFOrigem = _cUFOrigem
            newNFeWS.wsTimeOut = _wsTimeOut
            If blnSendWS Then
                lRet = newNFeWS.NFeCancelamento(tmpXML.OuterXml, aReturnString, aErrorString, aStatus, aProtocol)
                If lRet > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar o XML [" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    Exit Sub
                Else
                    GravarRespostasXML(tmpXML.OuterXml, aReturnString)
                    blnHasProt = GerarProtocolo(aReturnString, aProtocolError)
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML Recebido com sucesso [" & strTemplate & "]", aErrorString, aReturnString)
                    If blnHasProt = False Then
                        OnSQLFase(strTemplate, OnSQLTypes.on_protocol_error, "4", "Erro ao gerar o protocolo no gatilho [" & strTemplate & "]", aProtocolError, aReturnString)
                    End If
                End If
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If
        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Sends a number-range invalidation and follows the same response, protocol and trigger
    ''' sequence as NFeCancela.
    ''' </summary>
    Private Sub NFeInutiliza(ByVal strTemplate As String)
        Try
            Dim newNFeWS As New NFeWebService200
            Dim aReturnString As String = ""
            Dim aErrorString As String = ""
            Dim aStatus As String = ""
            Dim lRet As Integer
            Dim aProtocol As String = ""
            Dim aProtocolError As String = ""
            Dim blnHasProt As Boolean
            newNFeWS.cUFOrigem = _cUFOrigem
            newNFeWS.wsTimeOut = _wsTimeOut
            If blnSendWS Then
                lRet = newNFeWS.NFeInutilizacao(tmpXML.OuterXml, aReturnString, aErrorString, aStatus, aProtocol)
                If lRet > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar o XML [" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    Exit Sub
                Else
                    GravarRespostasXML(tmpXML.OuterXml, aReturnString)
                    blnHasProt = GerarProtocolo(aReturnString, aProtocolError)
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML Recebido com sucesso [" & strTemplate & "]", aErrorString, aReturnString)
                    If blnHasProt = False Then
                        OnSQLFase(strTemplate, OnSQLTypes.on_protocol_error, "4", "Erro ao gerar o protocolo no gatilho [" & strTemplate & "]", aProtocolError, aReturnString)
                    End If
                End If
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If
        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Queries service status. The response is stored and the send and receive triggers fire, but
    ''' no protocol is extracted, so on_protocol_error never runs here.
    ''' </summary>
    Private Sub NFeStatus(ByVal strTemplate As String)
        Try
            Dim newNFeWS As New NFeWebService200
            Dim aReturnString As String = ""
            Dim aErrorString As String = ""
            Dim aStatus As String = ""
            Dim lRet As Integer
            Dim aProtocol As String = ""
            newNFeWS.cUFOrigem = _cUFOrigem
            newNFeWS.wsTimeOut = _wsTimeOut
            If blnSendWS Then
                lRet = newNFeWS.NFeStatusServico(tmpXML.OuterXml, aReturnString, aErrorString, aStatus, aProtocol)
                If lRet > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar o XML [" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    Exit Sub
                Else
                    GravarRespostasXML(tmpXML.OuterXml, aReturnString)
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML Recebido com sucesso [" & strTemplate & "]", aErrorString, aReturnString)
                End If
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If
        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Sends an event and follows the same response, protocol and trigger sequence as NFeCancela. A
    ''' failure returned by GerarProtocolo fires on_protocol_error with code "4".
    ''' </summary>
    Private Sub NFeRecepcaoEvento(ByVal strTemplate As String)
        Try
            Dim newNFeWS As New NFeWebService200
            Dim aReturnString As String = ""
            Dim aErrorString As String = ""
            Dim aStatus As String = ""
            Dim lRet As Integer
            Dim aProtocol As String = ""
            Dim aProtocolError As String = ""
            Dim blnHasProt As Boolean
            newNFeWS.cUFOrigem = _cUFOrigem
            newNFeWS.wsTimeOut = _wsTimeOut
            If blnSendWS Then
                lRet = newNFeWS.NFeRecepcaoEvento(tmpXML.OuterXml, aReturnString, aErrorString, aStatus, aProtocol)
                If lRet > 0 Then
                    OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3", "Erro ao enviar o XML [" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    Exit Sub
                Else
                    GravarRespostasXML(tmpXML.OuterXml, aReturnString)
                    blnHasProt = GerarProtocolo(aReturnString, aProtocolError)
                    OnSQLFase(strTemplate, OnSQLTypes.on_send, "0", "XML Enviado com sucesso[" & strTemplate & "]", aErrorString, tmpXML.OuterXml)
                    OnSQLFase(strTemplate, OnSQLTypes.on_receive, "0", "XML Recebido com sucesso [" & strTemplate & "]", aErrorString, aReturnString)
                    If blnHasProt = False Then
                        OnSQLFase(strTemplate, OnSQLTypes.on_protocol_error, "4", "Erro ao gerar o protocolo no gatilho [" & strTemplate & "]", aProtocolError, aReturnString)
                    End If
                End If
            Else
                SetOnDebug(strTemplate, "0", "XML gerado com sucesso, porém não enviado.", "", "", tmpXML.OuterXml)
            End If
        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.99", "Erro ao enviar o XML, houve uma exceção  [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        Finally
        End Try
    End Sub
End Class
