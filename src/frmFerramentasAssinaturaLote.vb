Imports System.Xml
Imports System.Security.Cryptography.Xml
Imports System.Runtime.InteropServices.Marshal

Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Public Class frmFerramentasAssinaturaLote

    Private Sub frmFerramentasAssinaturaLote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid's columns must exist before any file is dropped, because each dropped file adds
        ' one row to them.
        MontaGrid()
    End Sub
    Private Sub MontaGrid()
        Try
            With dgvArquivos
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .MultiSelect = False
                .ConnectionString = strMyDBString
                .SQL = ""

                ' The five columns, in this order, must match the five values that AbrirXML passes
                ' to Rows.Add: number, path, root element, status text and error message.
                .AddColumn("#", 0, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Arquivo", 0, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Tipo", 150, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Situação", 150, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("OBS", 150, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)

                'Por último dimensiono as colunas no DataGridView como True
                .FillColumns(True)
            End With
        Catch ex As Exception
            ' Any failure while setting up the grid is passed to SendError and not rethrown, so
            ' the form still opens.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Public Function ValidarAssinaturaDigNFe(ByVal FilePath As String, Optional ByVal strElement As String = "NFe") As Boolean
        Try
            Dim mem1 As New XmlDocument

            '// Carrega o arquivo XML
            mem1.PreserveWhitespace = True
            ' Whitespace is kept because the signature digest covers the exact text of the signed
            ' element, and reformatting it would make a valid signature fail.
            mem1.Load(FilePath)

            Dim tagVal As XmlNodeList

            tagVal = mem1.GetElementsByTagName(strElement)
            ' If no element has the requested name, False is returned, and AbrirXML then shows
            ' "Assinatura inválida!".
            If tagVal.Count > 0 Then
                Return CheckSignatureNFe(tagVal)
            End If

            Return False
        Catch er As Exception
            ' A load error here shows a message box, then returns False like a bad signature.
            MsgBox(er.Message, 16)
            Return False
        End Try
    End Function

    Private Function CheckSignatureNFe(ByVal tagVal As System.Xml.XmlNodeList) As Boolean
        Try
            Dim MyCert As X509Certificate2
            ' Only the first matching element is checked. For example, in an enviNFe batch with
            ' three NFe elements, only the first one's signature is verified.
            Dim strTag As [String] = tagVal(0).OuterXml.ToString
            Dim doc2 As New System.Xml.XmlDocument

            doc2.PreserveWhitespace = True
            ' The element is loaded into its own document, so the signature's references resolve
            ' within that element alone.
            doc2.LoadXml(strTag)
            Dim SignedXML1 As New SignedXml(doc2)
            Dim nodeList1 As XmlNodeList = doc2.GetElementsByTagName("Signature")
            SignedXML1.LoadXml(nodeList1(0))
            ' The key is taken from the first certificate in the first KeyInfo clause. If there is
            ' no Signature element, or that clause is not X509 data, an exception occurs and the
            ' result is False.
            Dim enum1 As System.Collections.IEnumerator = SignedXML1.KeyInfo.GetEnumerator
            enum1.MoveNext()
            Dim _keyInfoX50 As KeyInfoX509Data = enum1.Current
            MyCert = _keyInfoX50.Certificates(0)
            Return SignedXML1.CheckSignature(MyCert.PublicKey.Key)

        Catch er As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Checks the signature of one dropped file and adds its row: #, file, type, situation, note.
    ''' </summary>
    Private Sub AbrirXML(ByVal strFileName As String)
        Dim strTipo As String = "", strElemento As String = "", strSituacao As String, strObs As String = ""
        Try
            Dim xmlDoc As New XmlDocument
            ' This load only reads the root element's name. The signature is checked later on a
            ' second load that keeps whitespace.
            xmlDoc.Load(strFileName)
            strTipo = xmlDoc.DocumentElement.Name
            ' The root name picks which element holds the signature. For example, a root of
            ' "procCancNFe" checks the "cancNFe" element, and any unlisted root is reported as
            ' unsigned without being checked.
            Select Case strTipo
                Case "NFe", "infNFe", "nfeProc", "enviNFe"
                    strElemento = "NFe"
                Case "cancNFe", "procCancNFe"
                    strElemento = "cancNFe"
                Case "inutNFe", "procInutNFe"
                    strElemento = "inutNFe"
            End Select
            If strElemento = "" Then
                strSituacao = "Documento sem assinatura"
            ElseIf ValidarAssinaturaDigNFe(strFileName, strElemento) Then
                strSituacao = "Assinatura válida!"
            Else
                strSituacao = "Assinatura inválida!"
            End If
        Catch ex As Exception
            ' Only exceptions that escape to here, such as a file that is not valid XML, are
            ' reported as "Arquivo inválido", with the exception message in the OBS column.
            strSituacao = "Arquivo inválido"
            strObs = ex.Message
        End Try
        ' Because user-added rows are disabled, RowCount has no placeholder row, so the numbering
        ' starts at 1.
        dgvArquivos.Rows.Add(dgvArquivos.RowCount + 1, strFileName, strTipo, strSituacao, strObs)
    End Sub

    Private Sub dgvArquivos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub


    Private Sub dgvArquivos_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvArquivos.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' The grid is cleared first, so each drop shows only the files from that drop.
            dgvArquivos.Clear()
            Dim aStrFileToOpen As String() = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
            stBar.Maximum = aStrFileToOpen.GetLength(0)

            For Each strFilePath As String In aStrFileToOpen
                lblStatus.Text = "Validando: " & strFilePath.ToString
                ' Files are validated one by one on the UI thread, in the order the drop supplied
                ' them.
                AbrirXML(strFilePath.ToString)
            Next
            lblStatus.Text = "..."

        End If
    End Sub


    Private Sub dgvArquivos_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgvArquivos.DragEnter
        ' Setting an effect other than None is what lets the DragDrop event fire on the grid.
        e.Effect = DragDropEffects.Move
    End Sub
End Class
