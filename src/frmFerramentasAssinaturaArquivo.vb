Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports System.IO

''' <summary>
''' Loads an XML file chosen in a dialog or dropped on the editor and shows it in txtXML. It labels
''' the document type from the root element name, and for signable types it re-reads the file to
''' check the embedded XML digital signature. lblAssinatura is then coloured by the result.
''' </summary>
Public Class frmFerramentasAssinaturaArquivo

    Private Sub frmFerramentasAssinatura_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseFindReplace(Me)
    End Sub

    Private Sub tbPadrao_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbPadrao.ItemClicked
        Try
            ' Toolbar items are dispatched by their Tag value, so items with any other tag do
            ' nothing.
            Select Case e.ClickedItem.Tag
                Case "OP"
                    AbrirXML()

                Case "IDT"
                    XMLIdentacao()
            End Select
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub AbrirXML(Optional ByVal strFileName As String = "")
        Try
            Dim sTipoDoc As String = ""
            Dim sPathXMLDestinatario As String = ""
            Dim xmlAut As XmlDocument = New XmlDocument
            Dim objOpenfile As New OpenFileDialog()

            ' The signature label is reset first, so a cancelled dialog, an unverified document
            ' type or an error never keeps the previous file's verdict.
            lblAssinatura.Text = "Assinatura não verificada!"
            lblAssinatura.BackColor = Drawing.Color.LemonChiffon

            ' The dialog runs only when no path was passed in, because a drop supplies the path
            ' directly. If the user cancels, FileName stays empty and the Trim test below exits.
            If IsEmpty(strFileName) Then
                With objOpenfile
                    .Title = "Arquivos XML"
                    .Filter = "Arquivos XML (*.xml)|*.xml"
                    .ShowDialog()
                    strFileName = .FileName
                End With
            End If
            If Trim(strFileName) = "" Then
                Exit Sub
            Else
                Me.Text = "Validar Assinatura Digital [" & strFileName & "]"
            End If

            With xmlAut
                ' Whitespace is dropped here only for display and type detection. Verification
                ' reloads the file with whitespace preserved, because the signed digest covers
                ' those exact characters.
                .PreserveWhitespace = False
                .Load(strFileName)
                txtXML.Text = .OuterXml

                ' When the first child is the XML declaration (named "xml"), the root element is
                ' its next sibling. The document is reloaded from that element's markup so that
                ' FirstChild below is the root. For example, "<?xml ...?><nfeProc>..." becomes
                ' "<nfeProc>...".
                If .FirstChild.Name = "xml" Then
                    sPathXMLDestinatario = .GetElementsByTagName(.FirstChild.NextSibling.Name.ToString).Item(0).OuterXml
                    .LoadXml(sPathXMLDestinatario)
                End If

                ' Each root name either sets only the label and exits, as for responses and
                ' queries, or also sets sTipoDoc to the element whose first occurrence carries the
                ' signature. For example, procCancNFe maps to cancNFe, so verification looks
                ' inside the first cancNFe element.
                Select Case .FirstChild.Name
                    Case "retEnviNFe"
                        lblDocumento.Text = "Recibo de Envio de Lote"
                        Exit Sub

                    Case "retConsReciNFe"
                        lblDocumento.Text = "Recibo de Processamento de Lote"
                        Exit Sub

                    Case "retCancNFe"
                        lblDocumento.Text = "Retorno da Solicitação de Cancelamento"
                        Exit Sub

                    Case "retInutNFe"
                        lblDocumento.Text = "Retorno da Solicitação de Inutilização"
                        Exit Sub

                    Case "retConsSitNFe"
                        lblDocumento.Text = "Retorno de Consulta de Situação"
                        Exit Sub

                    Case "retConsStatServ"
                        lblDocumento.Text = "Retorno de Consulta do Status do Serviço"
                        Exit Sub

                    Case "retConsCad"
                        lblDocumento.Text = "Retorno de Consulta de Cadastro"
                        Exit Sub

                    Case "nfeProc"
                        lblDocumento.Text = "Protocolo de autorização"
                        sTipoDoc = "NFe"

                    Case "NFe", "infNFe"
                        lblDocumento.Text = "Dados da NFe"
                        sTipoDoc = "NFe"

                    Case "enviNFe"
                        lblDocumento.Text = "Envio de Lote da NFe"
                        sTipoDoc = "NFe"

                    Case "cancNFe"
                        lblDocumento.Text = "Cancelamento de NFe"
                        sTipoDoc = "cancNFe"

                    Case "procCancNFe"
                        lblDocumento.Text = "Protocolo de Cancelamento de NFe"
                        sTipoDoc = "cancNFe"

                    Case "inutNFe"
                        lblDocumento.Text = "Inutilização de Numeração de NFe"
                        sTipoDoc = "inutNFe"

                    Case "procInutNFe"
                        lblDocumento.Text = "Protocolo de Inutilização de Numeração de NFe"
                        sTipoDoc = "inutNFe"

                    Case "conSitNFe", "consSitNFe"
                        lblDocumento.Text = "Consulta de Situação da NFe"
                        Exit Sub

                    Case "consStatServ"
                        lblDocumento.Text = "Consulta de Status do Serviço"
                        Exit Sub

                    Case "consCad"
                        lblDocumento.Text = "Consulta de Cadastro de Contribuintes"
                        Exit Sub

                    Case Else
                        lblDocumento.Text = "Documento desconhecido"
                        Exit Sub
                End Select

            End With

            ' The original path is passed instead of xmlAut, so the file is parsed again with
            ' whitespace preserved.
            If ValidarAssinaturaDigNFe(strFileName, sTipoDoc) Then
                lblAssinatura.Text = "Assinatura válida!"
                lblAssinatura.BackColor = Drawing.Color.LightGreen
            Else
                lblAssinatura.Text = "Assinatura inválida!"
                lblAssinatura.BackColor = Drawing.Color.Bisque
            End If

            Exit Sub

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
            ' Besides the error report, the message is shown in the form's own message box.
            txtMensagens.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Reparses the editor text and rewrites it indented through an in-memory stream. Invalid XML
    ''' in the editor throws before the text is replaced, so the text is left unchanged.
    ''' </summary>
    Private Sub XMLIdentacao()
        Try
            Dim stringWriter As MemoryStream = New MemoryStream
            ' Passing Nothing as the encoding makes the writer emit UTF-8, which the StreamReader
            ' below reads back by default.
            Dim xmlTextWriter As XmlTextWriter = New XmlTextWriter(stringWriter, Nothing)
            Dim x As XmlDocument = New XmlDocument

            x.LoadXml(txtXML.Text)
            xmlTextWriter.Formatting = Formatting.Indented
            x.WriteContentTo(xmlTextWriter)
            xmlTextWriter.Flush()
            ' The stream must be rewound after flushing; otherwise ReadToEnd would start at the
            ' end and return an empty string.
            stringWriter.Seek(0, SeekOrigin.Begin)
            Dim sr As StreamReader = New StreamReader(stringWriter)

            txtXML.Text = sr.ReadToEnd
            txtXML.Update()

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the file loads, holds at least one element named strElement, and the
    ''' signature inside the first such element verifies. A load failure shows a message box and
    ''' returns False.
    ''' </summary>
    Public Function ValidarAssinaturaDigNFe(ByVal FilePath As String, Optional ByVal strElement As String = "NFe") As Boolean
        Try
            Dim doc As XmlDocument = New XmlDocument
            doc.PreserveWhitespace = True
            doc.Load(FilePath)
            ' Matches by element name at any depth, and only the first match is checked.
            Dim tagVal As XmlNodeList = doc.GetElementsByTagName(strElement)
            If tagVal.Count > 0 Then
                Return CheckSignatureNFe(tagVal)
            Else
                Return False
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Function CheckSignatureNFe(ByVal tagVal As XmlNodeList) As Boolean
        Try
            ' The first matching element is copied into its own document, so SignedXml works on
            ' that element alone. Whitespace is again preserved because the digest depends on it.
            Dim nfeString As String = tagVal(0).OuterXml.ToString()
            Dim nfeStream As New XmlDocument
            nfeStream.PreserveWhitespace = True
            nfeStream.LoadXml(nfeString)
            Dim nfeSgImg As New SignedXml(nfeStream)
            ' The first Signature element inside it is used. If there is none, LoadXml throws and
            ' the catch returns False.
            Dim nfeList As XmlNodeList = nfeStream.GetElementsByTagName("Signature")
            nfeSgImg.LoadXml(CType(nfeList(0), XmlElement))
            ' Only the first KeyInfo clause is read, and it must be X509Data, otherwise the cast
            ' throws and the result is False. The signature value and reference digests are then
            ' checked against the public key of that clause's first certificate.
            Dim enumerator As System.Collections.IEnumerator = nfeSgImg.KeyInfo.GetEnumerator
            enumerator.MoveNext()
            Dim x509Data As KeyInfoX509Data = CType(enumerator.Current, KeyInfoX509Data)
            Dim cert As X509Certificate2 = CType(x509Data.Certificates(0), X509Certificate2)
            Return nfeSgImg.CheckSignature(cert.PublicKey.Key)
        Catch ex As Exception
            Return False

        End Try
    End Function

    Private Sub txtXML_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtXML.DragEnter
        ' Setting the drag effect lets the drop be accepted so the editor raises FileDrop.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub txtXML_FileDrop(ByVal sender As Object, ByVal e As ScintillaNet.FileDropEventArgs) Handles txtXML.FileDrop
        ' Zero files does nothing, and a single file loads into this form.
        Select Case e.FileNames.Length
            Case 0
            Case 1
                AbrirXML(e.FileNames(0).ToString)
            Case Else
                ' More than ten files asks for confirmation first, and answering No opens none of
                ' them.
                If e.FileNames.Length > 10 Then
                    If MsgBox("Estou prestes a abrir " & e.FileNames.Length & " arquivos, posso prosseguir?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                ' The first file reuses this form. Each remaining file opens in a new instance of
                ' this form, made an MDI child of MDIMain and shown before its file is loaded.
                AbrirXML(e.FileNames(0).ToString)
                For i As Integer = 1 To e.FileNames.Length - 1
                    With New frmFerramentasAssinaturaArquivo()
                        .MdiParent = MDIMain
                        .Icon = MDIMain.Icon
                        .Show()
                        .AbrirXML(e.FileNames(i).ToString)
                    End With
                Next
        End Select

    End Sub

End Class
