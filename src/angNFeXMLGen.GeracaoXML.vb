' Builds, completes, signs, validates and wraps the XML documents that this class keeps in the
' shared tmpXML field. GeraXMLSEFAZ reads a trigger's SQL rows and feeds each specially named
' column to the myXml builder as a group, element or attribute, using the CamposNFe field rules
' applied by GetValue and GetSupressGroup. It then loads the builder's text into tmpXML.
' GerarChaves concatenates element values from tmpXML into an access key and writes it over a
' placeholder, while ExecutaFuncions numbers items and stamps the process version. LiberaXML,
' AssinaXML, ValidaXML and EmbutirLote each check, replace or rewrap tmpXML in place, report
' failures through OnSQLFase or SendError, and signal them with a False result.
Imports System.Xml
Imports System.IO
Imports ADODB
Partial Public Class angNFeXMLGen


    'lotes
    Private Sub GerarChaves(ByVal IDArray As Integer, ByVal IDChave As Integer)
        'gerar a chave de acesso - NFe
        Dim pChave As String = lstChaves.Item(IDArray)(1)
        ' Holds the CalculaModulo11 result, which is both appended to the key and written into the
        ' tag_DV element.
        Dim vChave As Int16
        Dim strMod As String
        Dim tag_mod, tag_tpEMis, tag_DV As String
        Dim i As Integer
        strMod = String.Empty
        Try
            '1) buscando as tags mestres
            tag_mod = lstChaves.Item(IDArray)(2)
            tag_tpEMis = lstChaves.Item(IDArray)(3)
            tag_DV = lstChaves.Item(IDArray)(4)

            '2) montar a chave atravez dos paramentros mestres
            Dim tmp_ChaveCont As String = String.Empty
            Dim tmpChave As String = String.Empty
            ' XmlDocument is a reference type, so every change made through tmpXMLDocX, including
            ' the final LoadXml, lands in tmpXML itself; setting it to Nothing later only drops
            ' this local reference.
            Dim tmpXMLDocX As XmlDocument = tmpXML
            ' Key parts are appended in list order, and only item rows whose column 0 equals
            ' IDChave take part. Each part is the text of the first element with that tag name,
            ' and a missing element aborts the whole key.
            For i = 0 To lstChavesItens.Count - 1
                If (lstChavesItens.Item(i)(0) = IDChave) Then
                    Dim tag_item, tag_tipo, tag_ocor, ItemValue As String
                    tag_item = lstChavesItens.Item(i)(1)    'id da chave
                    tag_tipo = lstChavesItens.Item(i)(2)    '(N,D,C)
                    tag_ocor = lstChavesItens.Item(i)(3)    'N:Len, D: Mask, C:Len
                    If (tmpXMLDocX.GetElementsByTagName(tag_item).Count = 0) Then
                        Throw New Exception("Erro.Chave.Elemento.Inexistente: {?" & tag_mod & "?} [" & tag_item & "]")
                    Else
                        ItemValue = tmpXMLDocX.GetElementsByTagName(tag_item).Item(0).InnerText
                    End If
                    Select Case tag_tipo
                        Case "N"    'numerico
                            ' A non-numeric value is replaced by the tag_ocor text itself, so that
                            ' segment still has the mask's length and later positions in the key
                            ' do not shift.
                            If IsNumeric(ItemValue) Then
                                ItemValue = Mask(ItemValue, tag_ocor)
                            Else
                                ItemValue = tag_ocor 'se nao numerico, entao insere a mascara... garantir tamanho (substituto do efeito Mask)
                            End If
                        Case "D"    'DATA
                            ' Turning the ISO "T" separator into a space lets a
                            ' yyyy-MM-ddTHH:mm:ss value be parsed as a date. It is then reduced to
                            ' a two-digit year followed by a two-digit month, and a value that is
                            ' not a date is appended unchanged.
                            ItemValue = ItemValue.Replace("T", " ").Replace("t", " ")
                            If IsDate(ItemValue) Then
                                ItemValue = Format(CDate(ItemValue), "yyMM")
                            Else
                                ItemValue = ItemValue
                            End If
                        ' Character parts are appended exactly as read from the document.
                        Case "C"    'caracter
                    End Select
                    tmp_ChaveCont += ItemValue
                End If
            Next

            ' With "S", the check digit is computed over the concatenated parts and appended as
            ' the key's last characters; any other value leaves the key without a digit.
            If (tag_tpEMis = "S") Then '(S:modulo 11, N:nada) 
                vChave = CalculaModulo11(tmp_ChaveCont)

                tmp_ChaveCont = tmp_ChaveCont + vChave.ToString()

                ' The digit is written into an element only when a DV tag name is configured, and
                ' a configured name with no matching element is an error.
                If Not IsEmpty(tag_DV) Then 'tag não vazia, verifica ser existe essa tag, e para por o DV dentro de alguma tag.
                    If (tmpXMLDocX.GetElementsByTagName(tag_DV).Count = 0) Then
                        Throw New Exception("Erro.Chave.Elemento.Inexistente: {?" & tag_mod & "?} [" & tag_DV & "]")
                    Else
                        tmpXMLDocX.GetElementsByTagName(tag_DV).Item(0).InnerText = vChave
                    End If
                End If
            End If
            'gera a chave
            tmpChave = tmpXMLDocX.OuterXml
            ' The key is inserted by text replacement on the serialized document, so every
            ' occurrence of {?tag_mod?} is replaced. The result is then re-parsed, which means the
            ' replaced text must still form valid XML.
            tmpChave = Replace(tmpChave, "{?" & tag_mod & "?}", tmp_ChaveCont)
            tmpXMLDocX.LoadXml(tmpChave)
            tmpXMLDocX = Nothing


        Catch ex As Exception
            ' Callers receive a new exception that carries only the original message.
            Throw New Exception(ex.Message)
        End Try
    End Sub

#Region "funcs nota"
    ''' <summary>
    ''' Numbers every det element's nItem attribute 1, 2, 3… in document order, so three det
    ''' elements get 1, 2 and 3. It then writes "RePro " plus the application version into the first
    ''' verProc; it always returns True.
    ''' </summary>
    Private Function ExecutaFuncions() As Boolean
        'funcoes para serem executadas apos a montagem do XML principal
        '1) numerar as linhas
        Dim i As Int16
        With tmpXML
            If .GetElementsByTagName("det").Count > 0 Then
                For i = 0 To .GetElementsByTagName("det").Count - 1
                    .GetElementsByTagName("det").Item(i).Attributes("nItem").Value = i + 1
                Next
            End If
            '2) adicionando a versao do processo
            If .GetElementsByTagName("verProc").Count > 0 Then
                .GetElementsByTagName("verProc").Item(0).InnerText = "RePro " + strAppVersion
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Only NFeDados documents with tpAmb "1" are checked; other templates, other tpAmb values, and
    ''' documents without tpAmb or emit pass with True. On a mismatch the exception is reported as
    ''' stage 3.2, and the function then returns the False already assigned to LiberaXML.
    ''' </summary>
    Private Function LiberaXML(ByVal strTemplate As String) As Boolean
        'libera o xml, caso eh o ultimo
        'verifica a integridade das informacoes confirmando envio

        Try
            Dim cnpj As String = String.Empty

            Select Case strTemplate
                Case "NFeDados"
                    With tmpXML
                        If .GetElementsByTagName("tpAmb").Count > 0 Then
                            If .GetElementsByTagName("tpAmb").Item(0).InnerText = "1" Then
                                'DOCUMENTO OK
                                'VERICA CNPJ/CPF DO emit
                                If .GetElementsByTagName("emit").Count > 0 Then
                                    ' Only the first child node of emit is examined, so the CNPJ
                                    ' or CPF must be its first child; its text must equal the
                                    ' registered document strAppRegDocto.
                                    Dim r As String = .GetElementsByTagName("emit").Item(0).ChildNodes.Item(0).Name
                                    If r = "CNPJ" OrElse r = "CPF" Then
                                        cnpj = .GetElementsByTagName("emit").Item(0).ChildNodes.Item(0).InnerText
                                        If cnpj <> strAppRegDocto Then
                                            'App nao habilitado
                                            'causar erro: configuracao nao esta liberada para o emitente
                                            LiberaXML = False
                                            Throw New Exception("O RePro não está registrado para emitente [" & cnpj & "].")
                                        End If

                                    Else
                                        'nao possui tag CNPJ ou CPF
                                        'causar erro: xml nao tem estrutura exigida pela SEFAZ
                                        LiberaXML = False
                                        Throw New Exception("O XML não contém a estrutura exigida pela SEFAZ.")
                                    End If
                                End If

                            End If
                        End If
                    End With
                Case "NFeInutiliza"
                Case Else

            End Select

            Return True
        Catch ex As Exception
            OnSQLFase(strTemplate, OnSQLTypes.on_send_error, "3.2", "O XML não pôde ser enviado [" & strTemplate & "]", ex.Message, tmpXML.OuterXml)
        End Try
    End Function

    ''' <summary>
    ''' Serializes tmpXML and signs it for the given reference URI; on success tmpXML is reloaded
    ''' from the signed text.
    ''' </summary>
    Private Function AssinaXML(ByVal TriggerName As String, ByVal URI As String) As Boolean
        Try
            Dim _asy As New NFeAssina
            Dim sx As String = String.Empty
            Dim sxx As String = String.Empty

            sxx = tmpXML.OuterXml

            ' sxx serves both as the input text and as the receiver of the signed result. On
            ' failure sx is what gets reported as the error detail, and the payload logged is the
            ' builder's myXml.XML rather than tmpXML.
            If Not _asy.AssinarXML(sxx, URI, sxx, sx) Then
                OnSQLFase(TriggerName, _
                            OnSQLTypes.on_sign_error, _
                            "5", _
                            "Erro ao assinar o XML [" & TriggerName & "]", _
                            sx, _
                            myXml.XML)
                Return False
            End If
            tmpXML.LoadXml(sxx)
            Return True
        Catch ex As Exception
            OnSQLFase(TriggerName, _
                        OnSQLTypes.on_create_error, _
                        "5.99", _
                        "Erro ao assinar o XML, houve uma exceção [" & TriggerName & "]", _
                        ex.Message, _
                        myXml.XML)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Picks the schema file from the trigger name and the versao attribute of that message's root
    ''' element. For example, NFeDados with infNFe versao "2.00" gives &lt;schemas
    ''' folder&gt;\nfe_v2.00.xsd.
    ''' </summary>
    Private Function ValidaXML(ByVal TriggerName As String) As Boolean
        Try
            Dim _schema As String = FolderPattern(GetConfig("caminhos.schemas"))
            Dim X As New ValidaXML
            Dim sErr As String = String.Empty
            Dim _ver As String

            With tmpXML
                Select Case TriggerName
                    Case "NFeDados"
                        ' A missing root element makes Item(0) Nothing, so reading its attribute
                        ' throws and the failure is reported as stage 6.99.
                        _ver = .GetElementsByTagName("infNFe").Item(0).Attributes("versao").Value
                        _schema = _schema & "\nfe_v" & _ver & ".xsd"
                    Case "NFeLote"
                        _ver = .GetElementsByTagName("enviNFe").Item(0).Attributes("versao").Value
                        _schema = _schema & "\enviNFe_v" & _ver & ".xsd"
                    Case "NFeConsulta" 'alterado, original => NFeRetorno
                        _ver = .GetElementsByTagName("consReciNFe").Item(0).Attributes("versao").Value
                        _schema = _schema & "\consReciNFe_v" & _ver & ".xsd"
                    Case "NFeConsultaChave", "NFeConsultaChaveExterna"
                        _ver = .GetElementsByTagName("consSitNFe").Item(0).Attributes("versao").Value
                        _schema = _schema & "\consSitNFe_v" & _ver & ".xsd"
                    Case "NFeCancela"
                        _ver = .GetElementsByTagName("cancNFe").Item(0).Attributes("versao").Value
                        _schema = _schema & "\cancNFe_v" & _ver & ".xsd"
                    Case "NFeInutiliza"
                        _ver = .GetElementsByTagName("inutNFe").Item(0).Attributes("versao").Value
                        _schema = _schema & "\inutNFe_v" & _ver & ".xsd"
                    Case "NFeStatus"
                        _ver = .GetElementsByTagName("consStatServ").Item(0).Attributes("versao").Value
                        _schema = _schema & "\consStatServ_v" & _ver & ".xsd"
                    Case "NFeRecepcaoEvento"
                        _ver = .GetElementsByTagName("evento").Item(0).Attributes("versao").Value
                        _schema = _schema & "\CCe_v" & _ver & ".xsd"
                    Case "NFeLoteEvento"
                        _ver = .GetElementsByTagName("evento").Item(0).Attributes("versao").Value
                        _schema = _schema & "\envCCe_v" & _ver & ".xsd"
                    Case "NFeConsultaCadastro"
                        _ver = .GetElementsByTagName("ConsCad").Item(0).Attributes("versao").Value
                        _schema = _schema & "\consCad_v" & _ver & ".xsd"
                End Select
                ' The validator reads from a file, so tmpXML is saved to validacao.xml in the
                ' application folder, overwriting the previous one.
                .Save(strAppPath & "\validacao.xml")
            End With

            ' For a trigger name not listed above, _schema is still just the folder path.
            ' File.Exists returns False for a directory, so that case also ends here.
            If Not System.IO.File.Exists(_schema) Then
                Throw New Exception("Arquivo de schema " & _schema & " não foi encontrado!")
            End If

            With X
                ' The namespace from configuration is set before Run, and the outcome is read
                ' afterwards from Valido and Err.Full.
                RePro.ValidaXML.xmlns = GetConfig("nfe.namespace")
                RePro.ValidaXML.Run(strAppPath & "\validacao.xml", _schema)

                If Not RePro.ValidaXML.Valido Then
                    sErr = RePro.ValidaXML.Err.Full & vbCrLf
                    OnSQLFase(TriggerName, _
                                OnSQLTypes.on_validate_error, _
                                "6", _
                                "Erro ao validar o XML [" & TriggerName & "]", _
                                sErr, _
                                tmpXML.OuterXml)
                    Return False
                End If
            End With

            Return True
        Catch ex As Exception
            OnSQLFase(TriggerName, _
                        OnSQLTypes.on_validate_error, _
                        "6.99", _
                        "Erro ao validar o XML houve uma exceção [" & TriggerName & "]", _
                        ex.Message, _
                           tmpXML.OuterXml)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Wraps the current document inside the trigger's embedding macro. When no macro is
    ''' configured, tmpXML is left as it is and True is returned.
    ''' </summary>
    Private Function EmbutirLote(ByVal TriggerName As String) As Boolean
        Try
            'lote
            Dim rNumero As Integer
            ' Item selects the trigger, and the strEmbedding read on the next line comes from that
            ' selection, so the two calls must stay in this order.
            Gatilhos.Search.Item(TriggerName)
            Dim strMacro As String = Gatilhos.Search.strEmbedding

            'embutir XML depois de montado no formato de lote para o SQL
            'buscar pela tag de embute
            'substituir a tag com o XML embutido (todo o SOAP)
            'FROM ((NFeRecepcao.XML))

            Dim strSQLVar As String
            Dim strSQLEmbutido As String = String.Empty
            Dim xmlEmbutido As New XmlDocument
            Dim xml As New XmlDocument

            If IsEmpty(strMacro) Then Return True

            'importar todas as variaveis {@[a].[definidas]} dentro do strTemplate
            For rNumero = 0 To lstVariaveis.Count - 1
                ' Each defined variable appears in the macro as {@name}, and every occurrence of
                ' it is replaced by the value GetVal returns.
                strSQLVar = "{@" & lstVariaveis.Item(rNumero)(0) & "}"
                If strMacro.IndexOf(strSQLVar) >= 0 Then
                    'importar valor da variavel pelo getVar(x){y}, onde y eh a variavel, ex -> {@0}
                    Dim fg As String = GetVal(strSQLVar)
                    strMacro = Replace(strMacro, strSQLVar, fg)
                End If
            Next

            'carregar o XML
            With xmlEmbutido
                .LoadXml(tmpXML.OuterXml)
                ' This takes the next sibling of the document's first node, which assumes tmpXML
                ' starts with an XML declaration so that the sibling is the root element. Without
                ' a declaration the expression can throw, and the call then logs the error and
                ' returns False.
                strSQLEmbutido = .GetElementsByTagName(.FirstChild.NextSibling.Name.ToString).Item(0).OuterXml
            End With

            'suprimir o cabeçalho em XML 
            strMacro = Replace(strMacro, "{!xml.embutir!}", strSQLEmbutido)

            ' The macro, with the element put in place of {!xml.embutir!}, becomes the new tmpXML
            ' and must therefore parse as a single XML document.
            tmpXML.LoadXml(strMacro)
            Return True
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "") 'insert erro log
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Runs the trigger's SQL on a forward-only, read-only cursor and converts each row's columns,
    ''' in column order, into builder calls. An empty result leaves tmpXML untouched and still
    ''' returns True.
    ''' </summary>
    Private Function GeraXMLSEFAZ(ByVal strTemplate As String) As Boolean
        Dim strSQL As String = String.Empty
        Dim i As Integer
        Dim rstData As New Recordset

        Try
            'buscar geracao do XML da SEFAZ/WebService
            'este temaplte é escravo... serve de base para o outro...
            'aqui os campos não tem tags definidas no DB... então é verificado o NAME
            'que contém a tag ou o grupo de tags da SEFAZ
            'se o name for um grupo, é encapsulado os campos abaixo, compondo tags filhas
            'ver nas classes o que fazer...

            Gatilhos.Search.Item(strTemplate)
            strSQL = SQL(Gatilhos.Search.strSQL, False)
            rstData.Open(strSQL, cnn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rstData.EOF Then
                With myXml
                    While Not rstData.EOF
                        ' Create is called at the start of every row, before that row's columns
                        ' are added.
                        .Create()
                        For i = 0 To rstData.Fields.Count - 1
                            Dim File_Comment As Boolean = False
                            ' A database Null becomes an empty string here, because
                            ' DBNull.ToString returns String.Empty.
                            Dim fieldValue As String = ConvertVarToValue(rstData.Fields(i).Value.ToString)
                            Dim fieldName As String = rstData.Fields(i).Name

                            ' Only columns named {/...}, {@...} or {trigger} have an effect; all
                            ' other columns are skipped.
                            If fieldName Like "{/*}" Then
                                ' Only braces and @ are stripped, so the leading slash stays part
                                ' of the name used for the CamposNFe lookup and passed to the
                                ' builder.
                                fieldName = fieldName.Replace("{", "").Replace("}", "").Replace("@", "")
                                CamposNFe.Search.Item(strTemplate, fieldName)
                                Select Case CamposNFe.Search.strElem
                                    Case "G", "CG"
                                        GetSupressGroup(File_Comment)
                                        .Add.Group(fieldName, File_Comment)
                                    Case "E", "CE"
                                        ' The same variable is passed as the input and as the
                                        ' ByRef output. The input is copied in first, so the
                                        ' formatted value simply overwrites the raw one.
                                        GetValue(fieldValue, fieldValue, File_Comment)
                                        .Add.Tag(fieldName, fieldValue, File_Comment)
                                    Case "A"
                                        .Add.Att(fieldName, fieldValue)
                                End Select
                                '-------------- Joga Variavel
                            ElseIf fieldName Like "{@*}" Then
                                SetVal(fieldName, fieldValue)
                                '-------------- Inicia outro Trigger
                            ElseIf fieldName Like "{trigger}" Then
                                StartTrigger(strTemplate, fieldValue)
                            End If
                        Next
                        rstData.MoveNext()
                    End While
                    tmpXML.LoadXml(.XML)
                End With
            End If
            rstData.Close()
            '---------------- FIM TRANSFORMACOES ------------------
            Return True
        Catch ex As Exception
            ' The recordset is closed on failure too, and the builder's current text is logged as
            ' stage 1.1.
            If rstData.State <> ObjectStateEnum.adStateClosed Then rstData.Close()
            OnSQLFase(strTemplate, _
                        OnSQLTypes.on_create_error, _
                        "1.1", _
                        "Erro no gatilho escravo [" & strTemplate & "]", _
                        ex.Message, _
                        myXml.XML)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Formats one value according to the CamposNFe entry selected just before the call. The output
    ''' starts empty and stays empty for dates that do not parse and for unknown types.
    ''' </summary>
    Private Sub GetValue(ByVal strInputValue As String, ByRef strOutValue As String, ByRef blnSupress As Boolean)
        Try

            ' Line breaks become spaces, runs of spaces collapse to one, and the ends are trimmed,
            ' so "a\r\n  b " becomes "a b".
            strInputValue = Replace(strInputValue, vbCrLf, " ")
            strInputValue = Replace(strInputValue, vbCr, " ")
            strInputValue = Replace(strInputValue, vbLf, " ")
            Do While InStr(strInputValue, "  ") > 0
                strInputValue = Replace(strInputValue, "  ", " ")
            Loop
            strInputValue = Trim(strInputValue)
            strOutValue = String.Empty

            Dim strOcor() As String = Split(CamposNFe.Search.strOcor, "-")
            ' An occurrence rule starting with "0" marks the field as optional. The flag is only
            ' ever set, never cleared, so callers must pass in False.
            If strOcor(0) = "0" Then blnSupress = True

            Dim strTam() As String = Split(CamposNFe.Search.strTam, "-")
            Dim nUlt As Integer
            Dim nPos As Integer
            Dim nTam As Integer
            ' The size rule is "min-max" or a single length. With "1-60", nPos is 1 and nTam is
            ' 60; with "14", nPos is 0 and nTam is 14. The > "0" tests compare strings, so a "0"
            ' part leaves its value at 0.
            If strTam.GetLength(0) > 1 Then
                nUlt = strTam.GetLength(0) - 1
                If strTam(nUlt) > "0" Then
                    nTam = CInt(strTam(nUlt))
                End If
                If strTam(0) > "0" Then
                    nPos = CInt(strTam(0))
                End If
            Else
                nTam = CInt(strTam(0))
            End If

            Dim iDec As Integer
            ' A non-numeric decimals setting becomes -1, meaning a plain integer rule.
            If IsNumeric(CamposNFe.Search.strDec) Then
                iDec = CInt(CamposNFe.Search.strDec)
            Else
                iDec = -1
            End If

            Select Case CamposNFe.Search.strTipo
                Case "N" 'tratamento apenas numeros -> nao tratar zeros na esquerda
                    If Not IsNumeric(strInputValue) Then
                        strInputValue = TrataNumero(strInputValue)
                    End If
                    If IsNumeric(strInputValue) Then
                        Select Case iDec
                            Case -1
                                strInputValue = CNumString(strInputValue)
                                ' A positive minimum strips leading zeros and cuts the value to
                                ' nTam characters, with an empty result turned into "0". Otherwise
                                ' the value is masked with nTam zeros, for example "00000000" when
                                ' nTam is 8.
                                If nPos > 0 Then
                                    strInputValue = RemoveZerosEsquerda(strInputValue)
                                    If strInputValue.Length > nTam Then
                                        strOutValue = Mid(strInputValue, 1, nTam)
                                    Else
                                        strOutValue = strInputValue
                                    End If
                                    If IsEmpty(strInputValue) Then strOutValue = "0"
                                Else
                                    Dim strMask As String
                                    strMask = StrDup(nTam, "0")
                                    strOutValue = Mask(strInputValue, strMask)
                                End If
                            Case 0
                                'regra para CCE NFe
                                If strInputValue.Length > nTam Then
                                    strOutValue = CLng(strInputValue).ToString
                                    strOutValue = Mid(strOutValue, 1, nTam)
                                Else
                                    strOutValue = strInputValue.Replace(".", "").Replace(",", "")
                                End If
                            Case Else
                                ' The value is formatted with iDec decimals and the comma is
                                ' changed to a dot. With "1234.5" and iDec 2 this gives "1234.50";
                                ' if the integer part exceeds nTam, as with nTam 3, the whole
                                ' string is cut to "123".
                                Dim strFmt As String = "#0." & StrDup(iDec, "0")
                                strOutValue = Format(CDec(strInputValue), strFmt).ToString.Replace(",", ".")
                                Dim fx() As String = Split(strOutValue, ".")
                                If fx(0).ToString.Length > nTam Then
                                    strOutValue = Mid(strOutValue, 1, nTam)
                                End If
                        End Select
                        ' This covers the zero-decimal branch that only stripped separators, so
                        ' that result is also capped at nTam characters.
                        If strOutValue.Length > nTam And iDec = 0 Then strOutValue = Mid(strOutValue, 1, nTam)
                    Else
                        'se não é numérico
                        iDec = IIf(iDec < 0, 0, iDec)
                        Dim strFmt As String = "#0." & StrDup(iDec, "0")
                        ' A value that is still non-numeric after TrataNumero becomes zero with
                        ' the configured decimals, for example "0.00" when iDec is 2.
                        strOutValue = Format(CDec("0"), strFmt).ToString.Replace(",", ".")
                    End If
                    If blnSupress Then
                        ' An optional numeric field whose value is zero is emptied.
                        If CDbl(strOutValue) = 0 Then strOutValue = String.Empty
                    End If
                Case "C" 'string
                    strOutValue = ConvToHTML(strInputValue)
                Case "D" 'datetime -> funcao de retorno de XML
                    If IsDate(strInputValue) Then strOutValue = Format(CDate(strInputValue), "yyyy-MM-dd").ToString
                Case "DT" 'datetime -> funcao de retorno de XML
                    If IsDate(strInputValue) Then strOutValue = Format(CDate(strInputValue), "yyyy-MM-ddTHH:mm:ss").ToString
                Case "DTZ"
                    ' DTZ adds the local UTC offset to the timestamp, in the +hh:mm form.
                    If IsDate(strInputValue) Then strOutValue = Format(CDate(strInputValue), "yyyy-MM-ddTHH:mm:sszzz").ToString
            End Select

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "") 'insert erro log
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same optional rule as GetValue to groups: an occurrence rule starting with "0"
    ''' sets the flag, and anything else leaves it as passed in.
    ''' </summary>
    Private Sub GetSupressGroup(ByRef blnSupress As Boolean)
        Try
            Dim strOcor() As String = Split(CamposNFe.Search.strOcor, "-")
            If strOcor(0) = "0" Then blnSupress = True
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "") 'insert erro log
        End Try
    End Sub
End Class
