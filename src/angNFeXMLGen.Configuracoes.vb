#Region "Imports"

Imports ADODB

#End Region

Partial Public Class angNFeXMLGen

#Region "Listas Públicas"

#End Region

#Region "Triggers"

    'Atualiza valores de variáveis dentro do XML
    Private Sub SetSQLVariables(ByVal [Rs] As Recordset)
        'Percorre o resultset procurando por variáveis para atualização.
        Try

            ' Errors raised for a field stop the loop, so columns after the failing one are not
            ' applied; the error is reported through SendError and not rethrown.
            Dim i As Integer
            Dim strVarName As String = ""
            Dim strVarValue As String = ""

            ' Each column whose name has the form "{@name}" copies its value into the in-memory
            ' variable list. Other columns are ignored, and a NULL value is stored as "".
            For i = 0 To [Rs].Fields.Count - 1
                strVarName = [Rs].Fields(i).Name
                strVarValue = ModFuncoes.TrataNull([Rs].Fields(i).Value, TypeCode.String, "")
                ' In Like, braces are literal characters, so the whole column name, for example
                ' "{@NumNF}", is passed to SetVal, which matches it against "{@" & name & "}" and
                ' throws when no variable has that name.
                If strVarName Like "{@*}" Then SetVal(strVarName, strVarValue)
            Next

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
        End Try

    End Sub

#End Region

#Region "Configurações"

    ''' <summary>
    ''' Replaces cnn with a new connection opened from strConnString. ReproIF runs its statements on
    ''' this connection. If Open fails, the error is reported and cnn remains a new, unopened
    ''' connection.
    ''' </summary>
    Public Sub DBConnect()
        Try
            cnn = New Connection
            cnn.ConnectionString = strConnString
            cnn.Open()
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
        End Try
    End Sub

    Public Sub DBDisconnect()
        Try
            ' Returns early when DBConnect was never called or DBDisconnect already ran, because
            ' the next line sets cnn to Nothing after closing.
            If cnn Is Nothing Then Exit Sub
            cnn.Close()
            cnn = Nothing
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds six in-memory lists from the SQLite tables, clearing each list just before it is
    ''' filled. Returns "" on success. On failure it returns the GetXMLError text: lists already
    ''' reloaded keep their new rows, the failing list is partly filled, and later lists keep their
    ''' previous rows.
    ''' </summary>
    Public Function LoadConfigsFunctions() As String

        Dim strRet As String = ""

        Dim strNome As String
        Dim strValor As String
        Dim strDescricao As String
        Dim strTipo As String
        Dim strMascara As String
        Dim strChar_orig As String
        Dim strChar_dest As String
        Dim i As Integer
        Dim dt As DataTable

        Try

            '################# Preenchendo listas de configurações, funções e chaves #################

            lstConfigs.Clear()
            ' Each lstConfigs entry is {nome, valor}. GetConfig reads positions 0 and 1, so this
            ' order must be kept.
            dt = mySQLite.QueryDataTable("SELECT * FROM configuracoes")
            For i = 0 To dt.Rows.Count - 1

                strNome = TrataNull(dt.Rows(i).Item("nome"), TypeCode.String, "")
                strValor = TrataNull(dt.Rows(i).Item("valor"), TypeCode.String, "")

                Dim lstTemp As String() = {strNome, strValor}
                lstConfigs.Add(lstTemp)

            Next

            lstFuncoes.Clear()
            dt = mySQLite.QueryDataTable("SELECT * FROM funcoes")
            For i = 0 To dt.Rows.Count - 1

                strNome = TrataNull(dt.Rows(i).Item("funcao"), TypeCode.String, "")
                strDescricao = TrataNull(dt.Rows(i).Item("descricao"), TypeCode.String, "")

                Dim lstTemp As String() = {strNome, strDescricao}
                lstFuncoes.Add(lstTemp)

            Next

            lstChaves.Clear()
            ' Because of the LEFT JOIN, a key whose id_template has no matching template still
            ' loads, with template "".
            dt = mySQLite.QueryDataTable("SELECT a.id_chave, b.template, a.nome_chave, a.mod11, a.nome_elemento_dv FROM chaves a LEFT JOIN templates b ON b.id_template = a.id_template ORDER BY b.template ASC")
            For i = 0 To dt.Rows.Count - 1

                Dim intIDChave As Integer = TrataNull(dt.Rows(i).Item("id_chave"), TypeCode.Int32, "")
                Dim strTemplate As String = TrataNull(dt.Rows(i).Item("template"), TypeCode.String, "")
                Dim strNomeChave As String = TrataNull(dt.Rows(i).Item("nome_chave"), TypeCode.String, "")
                Dim strModeloDV As String = TrataNull(dt.Rows(i).Item("mod11"), TypeCode.String, "")
                Dim strElementoDV As String = TrataNull(dt.Rows(i).Item("nome_elemento_dv"), TypeCode.String, "")

                ' The array is a String array, so intIDChave is stored as its text form, for
                ' example 7 becomes "7".
                Dim lstTemp As String() = {intIDChave, strTemplate, strNomeChave, strModeloDV, strElementoDV}
                lstChaves.Add(lstTemp)

            Next

            lstChavesItens.Clear()
            ' Ordering by id_chave and then ordem keeps each key's items contiguous and in their
            ' defined sequence.
            dt = mySQLite.QueryDataTable("SELECT id_chave, nome, tipo, mascara FROM chaves_itens ORDER BY id_chave, ordem ASC")
            For i = 0 To dt.Rows.Count - 1

                Dim intIDChave As Integer = TrataNull(dt.Rows(i).Item("id_chave"), TypeCode.Int32, "")
                strNome = TrataNull(dt.Rows(i).Item("nome"), TypeCode.String, "")
                strTipo = TrataNull(dt.Rows(i).Item("tipo"), TypeCode.String, "")
                strMascara = TrataNull(dt.Rows(i).Item("mascara"), TypeCode.String, "")

                Dim lstTemp As String() = {intIDChave, strNome, strTipo, strMascara}
                lstChavesItens.Add(lstTemp)

            Next

            lstReplacer.Clear()
            ' ConvToHTML takes the first pair whose char_orig matches. If char_orig repeats, the
            ' row that sorts first wins.
            dt = mySQLite.QueryDataTable("SELECT char_orig, char_dest FROM replacer ORDER BY char_orig ASC")
            For i = 0 To dt.Rows.Count - 1

                strChar_orig = TrataNull(dt.Rows(i).Item("char_orig"), TypeCode.String, "")
                strChar_dest = TrataNull(dt.Rows(i).Item("char_dest"), TypeCode.String, "")

                Dim lstTemp As String() = {strChar_orig, strChar_dest}
                lstReplacer.Add(lstTemp)

            Next

            lstVariaveis.Clear()
            ' Entry layout is {name, value, description, type, mask}. GetVal, SetVal,
            ' ConvertVarToValue and SQL read position 0 as the name, 1 as the value, 3 as the type
            ' and 4 as the format mask. Because this reload starts with Clear, it discards values
            ' written by SetVal and returns to the database values.
            dt = mySQLite.QueryDataTable("SELECT * FROM variaveis ORDER BY lower(nome_variavel) ASC")
            For i = 0 To dt.Rows.Count - 1

                Dim strNomeVariavel As String = ModFuncoes.TrataNull(dt.Rows(i).Item("nome_variavel"), TypeCode.String, "")
                Dim strValorVariavel As String = ModFuncoes.TrataNull(dt.Rows(i).Item("valor"), TypeCode.String, "")
                Dim strDescricaoVariavel As String = ModFuncoes.TrataNull(dt.Rows(i).Item("descricao"), TypeCode.String, "")
                Dim strTipoVariavel As String = ModFuncoes.TrataNull(dt.Rows(i).Item("tipo"), TypeCode.String, "")
                Dim strMascaraVariavel As String = ModFuncoes.TrataNull(dt.Rows(i).Item("mascara"), TypeCode.String, "")

                Dim lstTemp As String() = {strNomeVariavel, strValorVariavel, strDescricaoVariavel, strTipoVariavel, strMascaraVariavel}
                lstVariaveis.Add(lstTemp)

            Next

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            ' strRet stays "" unless an exception occurs, so an empty return means every list
            ' loaded.
            strRet = GetXMLError(10, ex.Message.ToString)
        Finally
        End Try

        Return strRet

    End Function

    ''' <summary>
    ''' Shared, so it can be used without an instance. It does a linear search where the first entry
    ''' with that name wins. Before LoadConfigsFunctions has filled lstConfigs, every lookup returns
    ''' "{ConfigNotFound}".
    ''' </summary>
    Shared Function GetConfig(ByVal NomeConfig As String) As String
        Try
            'Pega o valor da configuração em questão
            For i As Integer = 0 To lstConfigs.Count - 1

                If lstConfigs.Item(i)(0) = NomeConfig Then
                    Return lstConfigs.Item(i)(1)
                End If

            Next i

            'Se não encontrar, retorna erro e usuário corrije
            Return "{ConfigNotFound}"

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            ' This marker differs from "{ConfigNotFound}", so callers can tell a failed search
            ' from a missing name.
            Return "{GetConfig:Error}"
        End Try
    End Function

    Public Function LoadWebServices() As String
        Dim strRet As String = ""
        Dim dt As DataTable
        Dim i As Integer
        Try
            ' Each row sets the WebServices.Add fields and then calls SaveMe. Rows whose cod_uf
            ' has no match in ufs still load, with xUF "".
            dt = mySQLite.QueryDataTable("SELECT a.*, b.uf FROM webservices a LEFT JOIN ufs b ON b.cod_uf = a.cod_uf ORDER BY a.cod_uf, a.tp_amb, a.servico ASC")
            For i = 0 To dt.Rows.Count - 1
                WebServices.Add.cUF = TrataNull(dt.Rows(i).Item("cod_uf"), TypeCode.String, "")
                WebServices.Add.tpAmb = TrataNull(dt.Rows(i).Item("tp_amb"), TypeCode.String, "")
                WebServices.Add.servico = TrataNull(dt.Rows(i).Item("servico"), TypeCode.String, "")
                WebServices.Add.URL = TrataNull(dt.Rows(i).Item("url"), TypeCode.String, "")
                WebServices.Add.xUF = TrataNull(dt.Rows(i).Item("uf"), TypeCode.String, "")
                WebServices.Add.SaveMe()
            Next
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            strRet = GetXMLError(10, ex.Message.ToString)
        End Try

        Return strRet
    End Function

    ''' <summary>
    ''' CamposNFe.Clear is not called here, so entries are appended after any already saved. The
    ''' ORDER BY sets their stored order, which is the order Search.Item and GetXPath scan.
    ''' </summary>
    Public Function LoadCamposNFe() As String
        Dim strRet As String = ""
        Dim i As Integer
        Dim dt As DataTable
        Dim l As Integer
        Try

            dt = mySQLite.QueryDataTable("SELECT a.*, b.template FROM templates_itens a LEFT JOIN templates b ON b.id_template=a.id_template ORDER BY a.id_template, a.id ASC")
            With dt
                For i = 0 To dt.Rows.Count - 1
                    ' l starts at 0 and is incremented before use, so intItem runs 1, 2, 3 and so
                    ' on across all templates, not per template.
                    l += 1
                    CamposNFe.addCampos.intItem = l
                    ' id_template is read without TrataNull, so a NULL value fails the conversion
                    ' to Integer and ends the load through the Catch.
                    CamposNFe.addCampos.intIDTemplate = .Rows(i).Item("id_template")
                    CamposNFe.addCampos.strTemplate = .Rows(i).Item("template").ToString
                    CamposNFe.addCampos.strID = .Rows(i).Item("id").ToString
                    CamposNFe.addCampos.strNome = .Rows(i).Item("nome").ToString
                    CamposNFe.addCampos.strPath = .Rows(i).Item("path").ToString
                    CamposNFe.addCampos.strPai = .Rows(i).Item("pai").ToString
                    CamposNFe.addCampos.strElem = .Rows(i).Item("elem").ToString
                    CamposNFe.addCampos.strTipo = .Rows(i).Item("tipo").ToString
                    CamposNFe.addCampos.strOcor = .Rows(i).Item("ocor").ToString
                    CamposNFe.addCampos.strTam = .Rows(i).Item("tam").ToString
                    CamposNFe.addCampos.strDec = .Rows(i).Item("dec").ToString
                    ' strDefValue is reset to "" for every row. strDesc and strObs are never
                    ' assigned here.
                    CamposNFe.addCampos.strDefValue = ""
                    CamposNFe.addCampos.SaveMe()
                Next
            End With

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            strRet = GetXMLError(10, ex.Message.ToString)
        Finally
        End Try

        Return strRet
    End Function

    Public Function LoadTriggers() As String
        Dim strRet As String = ""
        Dim i As Integer
        Dim dt As DataTable

        Try

            dt = mySQLite.QueryDataTable("SELECT * FROM gatilhos")
            For i = 0 To dt.Rows.Count - 1
                ' id_gatilho is converted as Int16. All other columns are kept as text, with NULL
                ' becoming "".
                Gatilhos.Add.intID = TrataNull(dt.Rows(i).Item("id_gatilho"), TypeCode.Int16, "")
                Gatilhos.Add.strNome = TrataNull(dt.Rows(i).Item("nome_gatilho"), TypeCode.String, "")
                Gatilhos.Add.strDesc = TrataNull(dt.Rows(i).Item("descricao"), TypeCode.String, "")
                Gatilhos.Add.strSQL = TrataNull(dt.Rows(i).Item("consulta_sql"), TypeCode.String, "")
                Gatilhos.Add.strSQLonCreateError = TrataNull(dt.Rows(i).Item("on_create_error"), TypeCode.String, "")
                Gatilhos.Add.strSQLonSignError = TrataNull(dt.Rows(i).Item("on_sign_error"), TypeCode.String, "")
                Gatilhos.Add.strSQLonValidateError = TrataNull(dt.Rows(i).Item("on_validate_error"), TypeCode.String, "")
                Gatilhos.Add.strSQLonSend = TrataNull(dt.Rows(i).Item("on_send"), TypeCode.String, "")
                Gatilhos.Add.strSQLonSendError = TrataNull(dt.Rows(i).Item("on_send_error"), TypeCode.String, "")
                Gatilhos.Add.strSQLonReceive = TrataNull(dt.Rows(i).Item("on_receive"), TypeCode.String, "")
                Gatilhos.Add.strEmbedding = TrataNull(dt.Rows(i).Item("embedding"), TypeCode.String, "")
                Gatilhos.Add.strSQLonProtocolError = TrataNull(dt.Rows(i).Item("on_protocol_error"), TypeCode.String, "")
                Gatilhos.Add.SaveMe()
            Next

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            strRet = GetXMLError(10, ex.Message.ToString)
        Finally

        End Try

        Return strRet
    End Function

    ''' <summary>
    ''' strNomeCertificado is ByRef, so when it comes in blank, the configured name is written back
    ''' to the caller's variable.
    ''' </summary>
    Public Sub LoadCertificado(Optional ByRef strNomeCertificado As String = "")

        Dim objNFeCertificado As NFeCertificado = New NFeCertificado

        If Trim(strNomeCertificado) = "" Then
            strNomeCertificado = GetConfig("certificado.nome")
        End If

        ' A blank configuration value and the "{ConfigNotFound}" marker are both rejected before
        ' GetCertificate is called.
        If Trim(strNomeCertificado) = "" OrElse strNomeCertificado = "{ConfigNotFound}" Then
            SendError("Não há um certificado selecionado!", "LoadCertificado()", blnSilentModeError, "", "", "")
            Exit Sub
        End If

        objNFeCertificado.GetCertificate(strNomeCertificado)

    End Sub


#End Region

    Private Sub StartTrigger(ByVal Template As String, ByVal strTriggerName As String)

        Dim New_Cnn As Connection = New Connection

        Dim boolIsMain As Boolean
        Dim i As Integer
        Dim intItemCount As Short = 0
        Dim Rs As Recordset

        Dim strSQLTrigger As String = ""

        Try
            'Inicializando variáveis
            Rs = New Recordset
            intItemCount = 0

            'Pega uma conexão nova.
            New_Cnn.ConnectionString = strConnString
            New_Cnn.Open()

            '################# Executando gatilho atual e todos de dentro #################

            'Executa query que carrega valores do template parent para as variáveis globais
            Gatilhos.Search.Item(strTriggerName)
            ' SQL is called without blnMain, so variables are substituted only after the first
            ' "FROM". This keeps "{@name}" column aliases in the select list intact.
            strSQLTrigger = SQL(Gatilhos.Search.strSQL)

            ' SQL leaves a "{NotFound}" marker unchanged, so an unknown trigger name is detected
            ' here.
            If strSQLTrigger = "{NotFound}" Then
                Throw New Exception("O gatilho [" & strTriggerName & "] que está dentro do [" & Template & "] não existe.")
            End If

            ' Errors raised after this point are wrapped with the trigger name. A nested failure
            ' reads, for example, "Erro no gatilho dinâmico [outer] Erro no gatilho dinâmico
            ' [inner] message".
            boolIsMain = True

            ' The cursor is forward-only and read-only, so rows are read once, in order, through
            ' MoveNext.
            Rs.Open(strSQLTrigger, New_Cnn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If Not (Rs.EOF) Then

                With myXml

                    Do Until Rs.EOF

                        'Setando Valores
                        intItemCount += 1

                        Dim strRsValue As String = ""
                        Dim strRsName As String = ""
                        Dim blnSupressGroup As Boolean = False

                        For i = 0 To Rs.Fields.Count - 1 Step 1

                            blnSupressGroup = False

                            ' Variable tokens in the value are replaced before use. A NULL field
                            ' gives "" through ToString.
                            strRsValue = ConvertVarToValue(Rs.Fields.Item(i).Value.ToString)
                            strRsName = Rs.Fields.Item(i).Name

                            If strRsName Like "{/*}" Then
                                'Tem chaves e começa com barra "/"? então é uma TAG
                                strRsName = strRsName.Replace("{", "").Replace("}", "").Replace("@", "")
                                ' Throws when the path is not defined for this template, which
                                ' ends the whole trigger. Braces and "@" have already been removed
                                ' from the name, so "{/a/b}" is looked up as "/a/b".
                                CamposNFe.Search.Item(Template, strRsName)

                                ' A strElem value other than G, CG, E, CE or A adds nothing to the
                                ' XML.
                                Select Case CamposNFe.Search.strElem
                                    Case "G", "CG"
                                        GetSupressGroup(blnSupressGroup)
                                        .Add.Group(strRsName, blnSupressGroup)
                                    Case "E", "CE"
                                        GetValue(strRsValue, strRsValue, blnSupressGroup)
                                        .Add.Tag(strRsName, strRsValue, blnSupressGroup)
                                    Case "A"
                                        .Add.Att(strRsName, strRsValue)
                                End Select

                            ElseIf strRsName Like "{@*}" Then
                                'Tem chaves e começa com arroba "@"? então é uma VARIÁVEL
                                SetVal(strRsName, strRsValue)

                            ElseIf strRsName Like "{trigger}" Then
                                ' Only a trigger that names itself is rejected here. A chain such
                                ' as A to B to A is not checked in this method.
                                If strTriggerName = strRsValue Then Throw New Exception("Trigger [" & strTriggerName & "] não pode ser executado em modo recursivo para evitar loopings infinitos.")
                                StartTrigger(Template, strRsValue)
                            End If

                        Next

                        Rs.MoveNext()

                    Loop

                End With

            End If
            ' The explicit closes happen before Exit Sub. The Finally block checks the state
            ' first, so nothing is closed twice.
            Rs.Close()

            New_Cnn.Close()
            Exit Sub

        Catch ex As Exception
            If boolIsMain Then
                Throw New Exception("Erro no gatilho dinâmico [" & strTriggerName & "] " & ex.Message)
            Else
                Throw New Exception(ex.Message)
            End If
        Finally
            ' The Finally block also runs after an exception, so the recordset and connection
            ' opened for this call are closed on every path.
            If Rs IsNot Nothing AndAlso Rs.State <> ObjectStateEnum.adStateClosed Then Rs.Close()
            If New_Cnn IsNot Nothing AndAlso New_Cnn.State <> ObjectStateEnum.adStateClosed Then New_Cnn.Close()
            New_Cnn = Nothing
        End Try

    End Sub


#Region "Access"

    Private Function SQL(ByVal strSQLInput As String, Optional ByVal blnMain As Boolean = False) As String

        Try

            Dim i As Integer
            Dim strTriggerHead As String = ""
            Dim intNextFromWordPosition As Integer

            Select Case blnMain
                Case True
                    Return strSQLInput
                Case Else
                    'Pegando cabeçalho as consulta
                    intNextFromWordPosition = InStr(strSQLInput, "FROM")
                    If intNextFromWordPosition > 0 Then
                        ' InStr is 1-based, so a length of position + 3 ends the head just after
                        ' the four letters of "FROM". When no "FROM" is found, the head is empty
                        ' and variables are substituted throughout.
                        strTriggerHead = strSQLInput.Substring(0, intNextFromWordPosition + 3)
                        strSQLInput = strSQLInput.Replace(strTriggerHead, "{:strTriggerHead:}")
                    End If
            End Select

            'Substituindo as variáveis globais
            For i = 0 To lstVariaveis.Count - 1
                ' Values are inserted as raw text, so any quotes a value needs must be written
                ' around the token in the trigger SQL.
                strSQLInput = strSQLInput.Replace("{@" & lstVariaveis(i)(0) & "}", lstVariaveis(i)(1))
            Next

            ' The head is restored only after every variable has been replaced, so tokens inside
            ' it are never substituted.
            strSQLInput = strSQLInput.Replace("{:strTriggerHead:}", strTriggerHead)

            Return strSQLInput

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            ' On error the caller receives "" as the SQL text, and the error is reported through
            ' SendError.
            Return ""
        End Try

    End Function

#End Region

#Region "AKU SIGNING"

#End Region

#Region "AKU"

    Public Sub Aku(ByVal blnTeste As Boolean)
        tgrNames_.trgMain = False
    End Sub
#End Region

End Class
