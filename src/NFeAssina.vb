Imports System.Xml
Imports System.Security.Cryptography.Xml

''' <summary>
''' Enveloped XML-DSig of an NF-e message (RSA-SHA1, C14N), signed with the certificate chosen in
''' the settings (NFeCertificado.oCertificado).
''' </summary>
Public Class NFeAssina

    ''' <summary>
    ''' Signs the first element named URI (infNFe, infCanc, infInut, infEvento) through the
    ''' reference #Id and puts the Signature after it, in its parent. False with the reason in
    ''' ErrMsg when it can't.
    ''' </summary>
    Public Function AssinarXML(ByVal XMLString As String, ByVal URI As String, ByRef XMLAssinado As String, ByRef ErrMsg As String) As Boolean
        Try
            If NFeCertificado.oCertificado Is Nothing OrElse Not NFeCertificado.oCertificado.HasPrivateKey Then
                ErrMsg = "Não há um certificado com chave privada selecionado."
                Return False
            End If

            Dim xDoc As New XmlDocument
            xDoc.PreserveWhitespace = False
            xDoc.LoadXml(XMLString)

            Dim xElem As XmlElement = CType(xDoc.GetElementsByTagName(URI).Item(0), XmlElement)
            If xElem Is Nothing Then
                ErrMsg = "Elemento [" & URI & "] não encontrado no XML."
                Return False
            End If

            Dim signed As New SignedXml(xDoc)
            signed.SigningKey = NFeCertificado.oCertificado.PrivateKey
            signed.SignedInfo.SignatureMethod = SignedXml.XmlDsigRSASHA1Url
            signed.SignedInfo.CanonicalizationMethod = SignedXml.XmlDsigC14NTransformUrl

            Dim ref As New Reference("#" & xElem.GetAttribute("Id"))
            ref.DigestMethod = SignedXml.XmlDsigSHA1Url
            ref.AddTransform(New XmlDsigEnvelopedSignatureTransform)
            ref.AddTransform(New XmlDsigC14NTransform)
            signed.AddReference(ref)

            Dim keyInfo As New KeyInfo
            keyInfo.AddClause(New KeyInfoX509Data(NFeCertificado.oCertificado))
            signed.KeyInfo = keyInfo

            signed.ComputeSignature()
            xElem.ParentNode.AppendChild(xDoc.ImportNode(signed.GetXml, True))

            XMLAssinado = xDoc.OuterXml
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

End Class
