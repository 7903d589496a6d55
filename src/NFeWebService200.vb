' Sends XML request messages to eight SOAP services and returns each reply as text. Every public
' method follows the same steps. It loads the caller's XML and reads the "versao" attribute of
' that service's root element into a header object, stamping the header with the shared cUFOrigem.
' It then points the matching shared proxy at the URL from angNFeXMLGen.WebServices.Url, attaches
' NFeCertificado.oCertificado, applies wsTimeOut, calls the service, and pulls cStat and xMotivo
' from the reply through RetornaValorXML. The shared fields are common to every instance, so
' cUFOrigem and wsTimeOut should be set before the first call.
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates

Public Class NFeWebService200

    ''' <summary>
    ''' Copied into the header cUF of every request; it starts empty, so it must be assigned before
    ''' calling any method.
    ''' </summary>
    Shared _cUFOrigem As String = ""
    ''' <summary>
    ''' Assigned to each proxy's Timeout right before its call; for these HTTP client proxies the
    ''' unit is milliseconds, so 120000 gives two minutes.
    ''' </summary>
    Shared _wsTimeOut As Integer = 120000
    ''' <summary>
    ''' One proxy per service is shared by every instance and reused across calls; each method
    ''' rewrites the header, URL, certificates and timeout just before calling, so a proxy always
    ''' carries the settings of its most recent call.
    ''' </summary>
    Shared wsNFeStatusServico200 As New NFeStatusServico200.NfeStatusServico2
    Shared wsNFeRecepcao200 As New NFeRecepcao200.NfeRecepcao2
    Shared wsNFeRetRecepcao200 As New NFeRetRecepcao200.NfeRetRecepcao2
    Shared wsNFeConsultaChave200 As New NFeConsultaChave200.NfeConsulta2
    Shared wsNFeCancelamento200 As New NFeCancelamento200.NfeCancelamento2
    Shared wsNFeInutilizacao200 As New NFeInutilizacao200.NfeInutilizacao2
    Shared wsNFeRecepcaoEvento200 As New NFeRecepcaoEvento200.RecepcaoEvento
    Shared wsNFeConsultaCadastro200 As New NFeConsultaCadastro200.CadConsultaCadastro2


    ''' <summary>
    ''' Not validated here; whatever text is set goes unchanged into every request header.
    ''' </summary>
    Public Shared Property cUFOrigem() As String
        Get
            Return _cUFOrigem
        End Get
        Set(ByVal Value As String)
            _cUFOrigem = Value
        End Set
    End Property

    ''' <summary>
    ''' Read at call time, so a change affects the next request on every proxy.
    ''' </summary>
    Public Shared Property wsTimeOut() As Integer
        Get
            Return _wsTimeOut
        End Get
        Set(ByVal Value As Integer)
            _wsTimeOut = Value
        End Set
    End Property

    ''' <summary>
    ''' All public methods share this contract: strXMLDados is the request document, and the ByRef
    ''' outputs receive the reply XML, a status message, and the reply's cStat and xMotivo; the
    ''' return value is 0 when the call completes and 999 when anything throws.
    ''' </summary>
    Public Function NFeStatusServico(ByVal strXMLDados As String, ByRef strXMLRetorno As String, ByRef strMensagem As String, ByRef cStat As String, ByRef xMotivo As String) As Integer

        Try
            Dim _nfeCabecMsg = New NFeStatusServico200.nfeCabecMsg
            Dim _xmlNodeNfeDadosMsg As XmlNode

            Dim _xmlDoc As XmlDocument
            _xmlDoc = New XmlDocument

            ' Malformed input makes LoadXml throw, which lands in the Catch and returns 999
            ' without contacting the service.
            _xmlDoc.LoadXml(strXMLDados)
            _xmlDoc.PreserveWhitespace = False
            ' If the root element or its versao attribute is missing, Item(0) or
            ' Attributes("versao") yields Nothing and the next member access throws, giving 999;
            ' for <consStatServ versao="2.00"> the header gets "2.00".
            _nfeCabecMsg.versaoDados = _xmlDoc.GetElementsByTagName("consStatServ").Item(0).Attributes("versao").Value
            _nfeCabecMsg.cUF = cUFOrigem
            ' The whole document node, not only its root element, is passed as the message body.
            _xmlNodeNfeDadosMsg = _xmlDoc

            With wsNFeStatusServico200
                .nfeCabecMsgValue = _nfeCabecMsg
                .Url = angNFeXMLGen.WebServices.Url("NfeStatusServico")
                ' Clearing first keeps exactly one certificate on the reused proxy; without it
                ' each call would add another copy to the collection.
                .ClientCertificates.Clear()
                .ClientCertificates.Add(NFeCertificado.oCertificado)
                .Timeout = wsTimeOut
                .InitializeLifetimeService()
                ' A Nothing reply would throw on OuterXml and be reported as 999; the outputs
                ' assigned below stay untouched in that case.
                strXMLRetorno = .nfeStatusServicoNF2(_xmlNodeNfeDadosMsg).OuterXml
                .Dispose()
            End With

            ' Both values are found by tag name anywhere in the reply, taking the first match in
            ' document order.
            cStat = RetornaValorXML(strXMLRetorno, "cStat")
            xMotivo = RetornaValorXML(strXMLRetorno, "xMotivo")

            strMensagem = "WebService [nfeStatusServicoNF2] respondeu com sucesso!"

            ' Zero means only that the service answered; whether the request was accepted must be
            ' read from cStat.
            Return 0


        Catch ex As Exception
            ' The message joins the VB Err.Number with the exception text, so any exception type,
            ' whether from parsing, the network or a timeout, is reported in this one form.
            strMensagem = "Erro no webservice [NfeStatusServico]; Err:" & Err.Number & ":" & ex.Message
            Return 999
        End Try

    End Function

    Public Function NFeEnviaLote(ByVal strXMLDados As String, ByRef strXMLRetorno As String, ByRef strMensagem As String, ByRef cStat As String, ByRef xMotivo As String) As Integer

        Try
            Dim _nfeCabecMsg = New NFeRecepcao200.nfeCabecMsg
            Dim _xmlNodeNfeDadosMsg As XmlNode

            Dim _xmlDoc As XmlDocument
            _xmlDoc = New XmlDocument

            _xmlDoc.LoadXml(strXMLDados)
            _xmlDoc.PreserveWhitespace = False
            ' Batch submissions must carry the versao attribute on the enviNFe element; the rest
            ' follows the same steps as NFeStatusServico.
            _nfeCabecMsg.versaoDados = _xmlDoc.GetElementsByTagName("enviNFe").Item(0).Attributes("versao").Value
            _nfeCabecMsg.cUF = cUFOrigem
            _xmlNodeNfeDadosMsg = _xmlDoc

            With wsNFeRecepcao200
                .nfeCabecMsgValue = _nfeCabecMsg
                .Url = angNFeXMLGen.WebServices.Url("NfeRecepcao")
                .ClientCertificates.Clear()
                .ClientCertificates.Add(NFeCertificado.oCertificado)
                .Timeout = wsTimeOut
                .InitializeLifetimeService()
                strXMLRetorno = .nfeRecepcaoLote2(_xmlNodeNfeDadosMsg).OuterXml
                .Dispose()
            End With

            cStat = RetornaValorXML(strXMLRetorno, "cStat")
            xMotivo = RetornaValorXML(strXMLRetorno, "xMotivo")

            strMensagem = "WebService [nfeRecepcaoLote2] respondeu com sucesso!"
            Return 0

        Catch ex As Exception
            strMensagem = "Erro no webservice [NfeRecepcao]; Err:" & Err.Number & ":" & ex.Message
            Return 999
        End Try

    End Function


    Public Function NFeConsultaRecibo(ByVal strXMLDados As String, ByRef strXMLRetorno As String, ByRef strMensagem As String, ByRef cStat As String, ByRef xMotivo As String) As Integer

        Try
            Dim _nfeCabecMsg = New NFeRetRecepcao200.nfeCabecMsg
            Dim _xmlNodeNfeDadosMsg As XmlNode

            Dim _xmlDoc As XmlDocument
            _xmlDoc = New XmlDocument

            _xmlDoc.LoadXml(strXMLDados)
            _xmlDoc.PreserveWhitespace = False
            ' Receipt queries read their version from consReciNFe and are sent to the
            ' "NfeRetRecepcao" URL key.
            _nfeCabecMsg.versaoDados = _xmlDoc.GetElementsByTagName("consReciNFe").Item(0).Attributes("versao").Value
            _nfeCabecMsg.cUF = cUFOrigem
            _xmlNodeNfeDadosMsg = _xmlDoc

            With wsNFeRetRecepcao200
                .nfeCabecMsgValue = _nfeCabecMsg
                .Url = angNFeXMLGen.WebServices.Url("NfeRetRecepcao")
                .ClientCertificates.Clear()
                .ClientCertificates.Add(NFeCertificado.oCertificado)
                .Timeout = wsTimeOut
                .InitializeLifetimeService()
                strXMLRetorno = .nfeRetRecepcao2(_xmlNodeNfeDadosMsg).OuterXml
                .Dispose()
            End With

            cStat = RetornaValorXML(strXMLRetorno, "cStat")
            xMotivo = RetornaValorXML(strXMLRetorno, "xMotivo")

            strMensagem = "WebService [nfeRetRecepcao2] respondeu com sucesso!"
            Return 0

        Catch ex As Exception
            strMensagem = "Erro no webservice [NfeRetRecepcao]; Err:" & Err.Number & ":" & ex.Message
            Return 999
        End Try

    End Function

    Public Function NFeConsultaChave(ByVal strXMLDados As String, ByRef strXMLRetorno As String, ByRef strMensagem As String, ByRef cStat As String, ByRef xMotivo As String) As Integer

        Try
            Dim _nfeCabecMsg = New NFeConsultaChave200.nfeCabecMsg
            Dim _xmlNodeNfeDadosMsg As XmlNode

            Dim _xmlDoc As XmlDocument
            _xmlDoc = New XmlDocument

            _xmlDoc.LoadXml(strXMLDados)
            _xmlDoc.PreserveWhitespace = False
            ' Key queries read their version from consSitNFe; the URL key used is "NfeConsultaNF".
            _nfeCabecMsg.versaoDados = _xmlDoc.GetElementsByTagName("consSitNFe").Item(0).Attributes("versao").Value
            _nfeCabecMsg.cUF = cUFOrigem
            _xmlNodeNfeDadosMsg = _xmlDoc

            With wsNFeConsultaChave200
                .nfeCabecMsgValue = _nfeCabecMsg
                .Url = angNFeXMLGen.WebServices.Url("NfeConsultaNF")
                .ClientCertificates.Clear()
                .ClientCertificates.Add(NFeCertificado.oCertificado)
                .Timeout = wsTimeOut
                .InitializeLifetimeService()
                strXMLRetorno = .nfeConsultaNF2(_xmlNodeNfeDadosMsg).OuterXml
                .Dispose()
            End With

            cStat = RetornaValorXML(strXMLRetorno, "cStat")
            xMotivo = RetornaValorXML(strXMLRetorno, "xMotivo")

            strMensagem = "WebService [nfeStatusServicoNF2] respondeu com sucesso!"
            Return 0

        Catch ex As Exception
            strMensagem = "Erro no webservice [NfeConsultaNF]; Err:" & Err.Number & ":" & ex.Message
            Return 999
        End Try

    End Function

    Public Function NFeCancelamento(ByVal strXMLDados As String, ByRef strXMLRetorno As String, ByRef strMensagem As String, ByRef cStat As String, ByRef xMotivo As String) As Integer

        Try
            Dim _nfeCabecMsg = New NFeCancelamento200.nfeCabecMsg
            Dim _xmlNodeNfeDadosMsg As XmlNode

            Dim _xmlDoc As XmlDocument
            _xmlDoc = New XmlDocument

            _xmlDoc.LoadXml(strXMLDados)
            _xmlDoc.PreserveWhitespace = False
            ' Cancellation requests read their version from the cancNFe element.
            _nfeCabecMsg.versaoDados = _xmlDoc.GetElementsByTagName("cancNFe").Item(0).Attributes("versao").Value
            _nfeCabecMsg.cUF = cUFOrigem
            _xmlNodeNfeDadosMsg = _xmlDoc

            With wsNFeCancelamento200
                .nfeCabecMsgValue = _nfeCabecMsg
                .Url = angNFeXMLGen.WebServices.Url("NfeCancelamento")
                .ClientCertificates.Clear()
                .ClientCertificates.Add(NFeCertificado.oCertificado)
                .Timeout = wsTimeOut
                .InitializeLifetimeService()
                strXMLRetorno = .nfeCancelamentoNF2(_xmlNodeNfeDadosMsg).OuterXml
                .Dispose()
            End With

            cStat = RetornaValorXML(strXMLRetorno, "cStat")
            xMotivo = RetornaValorXML(strXMLRetorno, "xMotivo")

            strMensagem = "WebService [nfeCancelamentoNF2] respondeu com sucesso!"
            Return 0

        Catch ex As Exception
            strMensagem = "Erro no webservice [NfeCancelamento]; Err:" & Err.Number & ":" & ex.Message
            Return 999
        End Try

    End Function

    Public Function NFeInutilizacao(ByVal strXMLDados As String, ByRef strXMLRetorno As String, ByRef strMensagem As String, ByRef cStat As String, ByRef xMotivo As String) As Integer

        Try
            Dim _nfeCabecMsg = New NFeInutilizacao200.nfeCabecMsg
            Dim _xmlNodeNfeDadosMsg As XmlNode

            Dim _xmlDoc As XmlDocument
            _xmlDoc = New XmlDocument

            _xmlDoc.LoadXml(strXMLDados)
            _xmlDoc.PreserveWhitespace = False
            ' Number-range voiding requests read their version from the inutNFe element.
            _nfeCabecMsg.versaoDados = _xmlDoc.GetElementsByTagName("inutNFe").Item(0).Attributes("versao").Value
            _nfeCabecMsg.cUF = cUFOrigem
            _xmlNodeNfeDadosMsg = _xmlDoc

            With wsNFeInutilizacao200
                .nfeCabecMsgValue = _nfeCabecMsg
                .Url = angNFeXMLGen.WebServices.Url("NfeInutilizacao")
                .ClientCertificates.Clear()
                .ClientCertificates.Add(NFeCertificado.oCertificado)
                .Timeout = wsTimeOut
                .InitializeLifetimeService()
                strXMLRetorno = .nfeInutilizacaoNF2(_xmlNodeNfeDadosMsg).OuterXml
                .Dispose()
            End With

            cStat = RetornaValorXML(strXMLRetorno, "cStat")
            xMotivo = RetornaValorXML(strXMLRetorno, "xMotivo")

            strMensagem = "WebService [nfeInutilizacaoNF2] respondeu com sucesso!"
            Return 0

        Catch ex As Exception
            strMensagem = "Erro no webservice [NfeInutilizacao]; Err:" & Err.Number & ":" & ex.Message
            Return 999
        End Try

    End Function

    Public Function NFeRecepcaoEvento(ByVal strXMLDados As String, ByRef strXMLRetorno As String, ByRef strMensagem As String, ByRef cStat As String, ByRef xMotivo As String) As Integer

        Try
            Dim _nfeCabecMsg = New NFeRecepcaoEvento200.nfeCabecMsg
            Dim _xmlNodeNfeDadosMsg As XmlNode

            Dim _xmlDoc As XmlDocument
            _xmlDoc = New XmlDocument

            _xmlDoc.LoadXml(strXMLDados)
            _xmlDoc.PreserveWhitespace = False
            ' Event requests read their version from envEvento; this proxy's header type comes
            ' from the event service reference, not the 2-suffixed ones.
            _nfeCabecMsg.versaoDados = _xmlDoc.GetElementsByTagName("envEvento").Item(0).Attributes("versao").Value
            _nfeCabecMsg.cUF = cUFOrigem
            _xmlNodeNfeDadosMsg = _xmlDoc

            With wsNFeRecepcaoEvento200
                .nfeCabecMsgValue = _nfeCabecMsg
                .Url = angNFeXMLGen.WebServices.Url("NfeRecepcaoEvento")
                .ClientCertificates.Clear()
                .ClientCertificates.Add(NFeCertificado.oCertificado)
                .Timeout = wsTimeOut
                .InitializeLifetimeService()
                strXMLRetorno = .nfeRecepcaoEvento(_xmlNodeNfeDadosMsg).OuterXml
                .Dispose()
            End With

            cStat = RetornaValorXML(strXMLRetorno, "cStat")
            xMotivo = RetornaValorXML(strXMLRetorno, "xMotivo")

            strMensagem = "WebService [nfeRecepcaoEvento] respondeu com sucesso!"
            Return 0

        Catch ex As Exception
            strMensagem = "Erro no webservice [NfeRecepcaoEvento]; Err:" & Err.Number & ":" & ex.Message
            Return 999
        End Try

    End Function

    Public Function NFeConsultaCadastro(ByVal strXMLDados As String, ByRef strXMLRetorno As String, ByRef strMensagem As String, ByRef cStat As String, ByRef xMotivo As String) As Integer

        Try
            Dim _nfeCabecMsg = New NFeConsultaCadastro200.nfeCabecMsg
            Dim _xmlNodeNfeDadosMsg As XmlNode

            Dim _xmlDoc As XmlDocument
            _xmlDoc = New XmlDocument

            _xmlDoc.LoadXml(strXMLDados)
            _xmlDoc.PreserveWhitespace = False
            ' GetElementsByTagName is case-sensitive, so the request root must be spelled exactly
            ' ConsCad with a capital C.
            _nfeCabecMsg.versaoDados = _xmlDoc.GetElementsByTagName("ConsCad").Item(0).Attributes("versao").Value
            _nfeCabecMsg.cUF = cUFOrigem
            _xmlNodeNfeDadosMsg = _xmlDoc

            With wsNFeConsultaCadastro200
                .nfeCabecMsgValue = _nfeCabecMsg
                .Url = angNFeXMLGen.WebServices.Url("ConsultaCadastro")
                .ClientCertificates.Clear()
                .ClientCertificates.Add(NFeCertificado.oCertificado)
                .Timeout = wsTimeOut
                .InitializeLifetimeService()
                strXMLRetorno = .consultaCadastro2(_xmlNodeNfeDadosMsg).OuterXml
                .Dispose()
            End With

            cStat = RetornaValorXML(strXMLRetorno, "cStat")
            xMotivo = RetornaValorXML(strXMLRetorno, "xMotivo")

            strMensagem = "WebService [CadConsultaCadastro2] respondeu com sucesso!"
            Return 0

        Catch ex As Exception
            strMensagem = "Erro no webservice [ConsultaCadastro]; Err:" & Err.Number & ":" & ex.Message
            Return 999
        End Try

    End Function

    ''' <summary>
    ''' Returns the InnerText of the first element named TagName, which includes the text of all its
    ''' descendants. If none exists, it returns a marker such as "{TagNameNotFound:cStat}", and if
    ''' XML cannot be parsed, it returns "". For example, a reply containing
    ''' &lt;cStat&gt;107&lt;/cStat&gt; yields "107".
    ''' </summary>
    Private Function RetornaValorXML(ByVal XML As String, ByVal TagName As String) As String

        Try
            Dim _xmlDoc As New XmlDocument

            With _xmlDoc
                .LoadXml(XML)
                ' The lookup runs twice, once to count and once to read, so Item(0) is only
                ' reached when at least one match exists.
                If .GetElementsByTagName(TagName).Count > 0 Then
                    Return .GetElementsByTagName(TagName).Item(0).InnerText
                Else
                    ' The marker embeds the requested tag name so callers can tell a missing
                    ' element apart from an empty one.
                    Return "{TagNameNotFound:" & TagName & "}"
                End If
            End With

        Catch ex As Exception
            ' An empty string here cannot be told apart from an element whose text is empty.
            Return ""
        End Try
    End Function

End Class
