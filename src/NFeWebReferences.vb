Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

' Web references of the NF-e 2.00 services (what Visual Studio generates from each service's WSDL):
' one SOAP 1.2 proxy per service, with its nfeCabecMsg header and the one operation NFeWebService200
' calls. The request and the reply travel as XmlNode (nfeDadosMsg / <operation>Result).

Namespace NFeStatusServico200

    ''' <summary>
    ''' Name and Namespace identify the SOAP 1.2 binding of the status service, and every proxy
    ''' below repeats this pattern with its own namespace.
    ''' </summary>
    <WebServiceBinding(Name:="NfeStatusServico2Soap12", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeStatusServico2")>
    Public Class NfeStatusServico2
        Inherits SoapHttpClientProtocol

        ''' <summary>
        ''' This header goes out with each call, and the caller fills cUF and versaoDados before
        ''' invoking. The method's SoapHeader attribute refers to this field by name, so renaming it
        ''' without changing that string makes the proxy fail.
        ''' </summary>
        Public nfeCabecMsgValue As nfeCabecMsg

        ''' <summary>
        ''' Switches the envelope to SOAP 1.2 (content type application/soap+xml). No Url is
        ''' assigned here, so the caller sets the service address before calling.
        ''' </summary>
        Public Sub New()
            Me.SoapVersion = SoapProtocolVersion.Soap12
        End Sub

        ''' <summary>
        ''' InOut sends nfeCabecMsgValue with the request and overwrites it with the header the
        ''' reply carries. Bare with Literal puts nfeDadosMsg straight into the SOAP body as a
        ''' literal element with no operation wrapper, and the first string is the SOAP action.
        ''' </summary>
        <SoapHeader("nfeCabecMsgValue", Direction:=SoapHeaderDirection.InOut)>
        <SoapDocumentMethod("http://www.portalfiscal.inf.br/nfe/wsdl/NfeStatusServico2/nfeStatusServicoNF2", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function nfeStatusServicoNF2(<XmlElement([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeStatusServico2")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <XmlElement("nfeStatusServicoNF2Result", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeStatusServico2")> System.Xml.XmlNode
            ' Invoke finds the method's metadata by this name, so the string must equal the method
            ' name, and element 0 of the returned array is the result. A SOAP fault comes back as
            ' a SoapException and a transport failure as a WebException.
            Return CType(Me.Invoke("nfeStatusServicoNF2", New Object() {nfeDadosMsg})(0), System.Xml.XmlNode)
        End Function
    End Class

    ''' <summary>
    ''' The header is written as nfeCabecMsg in the service's namespace. Each namespace below
    ''' declares its own copy of this class, so a header built for one proxy is a different type
    ''' from another proxy's.
    ''' </summary>
    <XmlType([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeStatusServico2"), XmlRoot([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeStatusServico2", IsNullable:=False)>
    Public Class nfeCabecMsg
        Inherits SoapHeader

        ''' <summary>
        ''' Public fields serialize as child elements with the same names, in this order, inside the
        ''' header.
        ''' </summary>
        Public cUF As String
        Public versaoDados As String
    End Class

End Namespace

Namespace NFeRecepcao200

    ''' <summary>
    ''' This batch reception proxy is built like the status proxy; only the namespace, action and
    ''' operation names differ.
    ''' </summary>
    <WebServiceBinding(Name:="NfeRecepcao2Soap12", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRecepcao2")>
    Public Class NfeRecepcao2
        Inherits SoapHttpClientProtocol

        Public nfeCabecMsgValue As nfeCabecMsg

        Public Sub New()
            Me.SoapVersion = SoapProtocolVersion.Soap12
        End Sub

        <SoapHeader("nfeCabecMsgValue", Direction:=SoapHeaderDirection.InOut)>
        <SoapDocumentMethod("http://www.portalfiscal.inf.br/nfe/wsdl/NfeRecepcao2/nfeRecepcaoLote2", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function nfeRecepcaoLote2(<XmlElement([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRecepcao2")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <XmlElement("nfeRecepcaoLote2Result", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRecepcao2")> System.Xml.XmlNode
            ' The reply is the nfeRecepcaoLote2Result element as an XmlNode, and this string must
            ' still match the method name for Invoke.
            Return CType(Me.Invoke("nfeRecepcaoLote2", New Object() {nfeDadosMsg})(0), System.Xml.XmlNode)
        End Function
    End Class

    <XmlType([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRecepcao2"), XmlRoot([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRecepcao2", IsNullable:=False)>
    Public Class nfeCabecMsg
        Inherits SoapHeader

        Public cUF As String
        Public versaoDados As String
    End Class

End Namespace

Namespace NFeRetRecepcao200

    ''' <summary>
    ''' Same pattern for nfeRetRecepcao2, where the operation name and the service name coincide.
    ''' </summary>
    <WebServiceBinding(Name:="NfeRetRecepcao2Soap12", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2")>
    Public Class NfeRetRecepcao2
        Inherits SoapHttpClientProtocol

        ''' <summary>
        ''' Needs the nfeCabecMsg declared in NFeRetRecepcao200; a header object from another
        ''' namespace does not fit this field.
        ''' </summary>
        Public nfeCabecMsgValue As nfeCabecMsg

        Public Sub New()
            Me.SoapVersion = SoapProtocolVersion.Soap12
        End Sub

        <SoapHeader("nfeCabecMsgValue", Direction:=SoapHeaderDirection.InOut)>
        <SoapDocumentMethod("http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2/nfeRetRecepcao2", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function nfeRetRecepcao2(<XmlElement([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <XmlElement("nfeRetRecepcao2Result", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2")> System.Xml.XmlNode
            Return CType(Me.Invoke("nfeRetRecepcao2", New Object() {nfeDadosMsg})(0), System.Xml.XmlNode)
        End Function
    End Class

    <XmlType([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2"), XmlRoot([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2", IsNullable:=False)>
    Public Class nfeCabecMsg
        Inherits SoapHeader

        Public cUF As String
        Public versaoDados As String
    End Class

End Namespace

Namespace NFeConsultaChave200

    ''' <summary>
    ''' The service namespace here is NfeConsulta2, while the Visual Basic namespace is
    ''' NFeConsultaChave200, which is the one callers use to reach the class.
    ''' </summary>
    <WebServiceBinding(Name:="NfeConsulta2Soap12", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeConsulta2")>
    Public Class NfeConsulta2
        Inherits SoapHttpClientProtocol

        Public nfeCabecMsgValue As nfeCabecMsg

        Public Sub New()
            Me.SoapVersion = SoapProtocolVersion.Soap12
        End Sub

        <SoapHeader("nfeCabecMsgValue", Direction:=SoapHeaderDirection.InOut)>
        <SoapDocumentMethod("http://www.portalfiscal.inf.br/nfe/wsdl/NfeConsulta2/nfeConsultaNF2", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function nfeConsultaNF2(<XmlElement([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeConsulta2")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <XmlElement("nfeConsultaNF2Result", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeConsulta2")> System.Xml.XmlNode
            ' The reply stays an XmlNode, and nothing in this proxy maps it onto typed fields.
            Return CType(Me.Invoke("nfeConsultaNF2", New Object() {nfeDadosMsg})(0), System.Xml.XmlNode)
        End Function
    End Class

    <XmlType([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeConsulta2"), XmlRoot([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeConsulta2", IsNullable:=False)>
    Public Class nfeCabecMsg
        Inherits SoapHeader

        Public cUF As String
        Public versaoDados As String
    End Class

End Namespace

Namespace NFeCancelamento200

    ''' <summary>
    ''' In this cancellation proxy, only the namespace URI, binding name, action and operation
    ''' differ from the status proxy.
    ''' </summary>
    <WebServiceBinding(Name:="NfeCancelamento2Soap12", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeCancelamento2")>
    Public Class NfeCancelamento2
        Inherits SoapHttpClientProtocol

        Public nfeCabecMsgValue As nfeCabecMsg

        Public Sub New()
            Me.SoapVersion = SoapProtocolVersion.Soap12
        End Sub

        ''' <summary>
        ''' The header travels both ways here too, so after the call nfeCabecMsgValue holds whatever
        ''' header the service sent back.
        ''' </summary>
        <SoapHeader("nfeCabecMsgValue", Direction:=SoapHeaderDirection.InOut)>
        <SoapDocumentMethod("http://www.portalfiscal.inf.br/nfe/wsdl/NfeCancelamento2/nfeCancelamentoNF2", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function nfeCancelamentoNF2(<XmlElement([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeCancelamento2")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <XmlElement("nfeCancelamentoNF2Result", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeCancelamento2")> System.Xml.XmlNode
            Return CType(Me.Invoke("nfeCancelamentoNF2", New Object() {nfeDadosMsg})(0), System.Xml.XmlNode)
        End Function
    End Class

    <XmlType([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeCancelamento2"), XmlRoot([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeCancelamento2", IsNullable:=False)>
    Public Class nfeCabecMsg
        Inherits SoapHeader

        Public cUF As String
        Public versaoDados As String
    End Class

End Namespace

Namespace NFeInutilizacao200

    <WebServiceBinding(Name:="NfeInutilizacao2Soap12", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeInutilizacao2")>
    Public Class NfeInutilizacao2
        Inherits SoapHttpClientProtocol

        Public nfeCabecMsgValue As nfeCabecMsg

        ''' <summary>
        ''' Without this line the proxy would send a SOAP 1.1 envelope, the SoapHttpClientProtocol
        ''' default, to a Soap12 binding.
        ''' </summary>
        Public Sub New()
            Me.SoapVersion = SoapProtocolVersion.Soap12
        End Sub

        <SoapHeader("nfeCabecMsgValue", Direction:=SoapHeaderDirection.InOut)>
        <SoapDocumentMethod("http://www.portalfiscal.inf.br/nfe/wsdl/NfeInutilizacao2/nfeInutilizacaoNF2", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function nfeInutilizacaoNF2(<XmlElement([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeInutilizacao2")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <XmlElement("nfeInutilizacaoNF2Result", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeInutilizacao2")> System.Xml.XmlNode
            Return CType(Me.Invoke("nfeInutilizacaoNF2", New Object() {nfeDadosMsg})(0), System.Xml.XmlNode)
        End Function
    End Class

    <XmlType([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeInutilizacao2"), XmlRoot([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeInutilizacao2", IsNullable:=False)>
    Public Class nfeCabecMsg
        Inherits SoapHeader

        ''' <summary>
        ''' cUF and versaoDados are plain strings, so any formatting they need is up to the caller.
        ''' </summary>
        Public cUF As String
        Public versaoDados As String
    End Class

End Namespace

Namespace NFeRecepcaoEvento200

    ''' <summary>
    ''' The event service breaks the naming pattern: its namespace ends in RecepcaoEvento with no
    ''' version suffix, and the class name does not end in 2.
    ''' </summary>
    <WebServiceBinding(Name:="RecepcaoEventoSoap12", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/RecepcaoEvento")>
    Public Class RecepcaoEvento
        Inherits SoapHttpClientProtocol

        Public nfeCabecMsgValue As nfeCabecMsg

        Public Sub New()
            Me.SoapVersion = SoapProtocolVersion.Soap12
        End Sub

        <SoapHeader("nfeCabecMsgValue", Direction:=SoapHeaderDirection.InOut)>
        <SoapDocumentMethod("http://www.portalfiscal.inf.br/nfe/wsdl/RecepcaoEvento/nfeRecepcaoEvento", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function nfeRecepcaoEvento(<XmlElement([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/RecepcaoEvento")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <XmlElement("nfeRecepcaoEventoResult", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/RecepcaoEvento")> System.Xml.XmlNode
            ' The invoked name is nfeRecepcaoEvento and the reply element is
            ' nfeRecepcaoEventoResult, both in the RecepcaoEvento namespace.
            Return CType(Me.Invoke("nfeRecepcaoEvento", New Object() {nfeDadosMsg})(0), System.Xml.XmlNode)
        End Function
    End Class

    <XmlType([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/RecepcaoEvento"), XmlRoot([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/RecepcaoEvento", IsNullable:=False)>
    Public Class nfeCabecMsg
        Inherits SoapHeader

        Public cUF As String
        Public versaoDados As String
    End Class

End Namespace

Namespace NFeConsultaCadastro200

    ''' <summary>
    ''' The registry query lives under CadConsultaCadastro2, and its binding name starts with Cad
    ''' instead of Nfe.
    ''' </summary>
    <WebServiceBinding(Name:="CadConsultaCadastro2Soap12", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/CadConsultaCadastro2")>
    Public Class CadConsultaCadastro2
        Inherits SoapHttpClientProtocol

        Public nfeCabecMsgValue As nfeCabecMsg

        Public Sub New()
            Me.SoapVersion = SoapProtocolVersion.Soap12
        End Sub

        <SoapHeader("nfeCabecMsgValue", Direction:=SoapHeaderDirection.InOut)>
        <SoapDocumentMethod("http://www.portalfiscal.inf.br/nfe/wsdl/CadConsultaCadastro2/consultaCadastro2", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function consultaCadastro2(<XmlElement([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/CadConsultaCadastro2")> ByVal nfeDadosMsg As System.Xml.XmlNode) As <XmlElement("consultaCadastro2Result", [Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/CadConsultaCadastro2")> System.Xml.XmlNode
            ' The operation name starts in lowercase, consultaCadastro2, and the Invoke string
            ' matches it exactly.
            Return CType(Me.Invoke("consultaCadastro2", New Object() {nfeDadosMsg})(0), System.Xml.XmlNode)
        End Function
    End Class

    ''' <summary>
    ''' The header has the same shape as every other service's, only in the CadConsultaCadastro2
    ''' namespace.
    ''' </summary>
    <XmlType([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/CadConsultaCadastro2"), XmlRoot([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/CadConsultaCadastro2", IsNullable:=False)>
    Public Class nfeCabecMsg
        Inherits SoapHeader

        Public cUF As String
        Public versaoDados As String
    End Class

End Namespace
