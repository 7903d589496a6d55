' Holds helper routines that share this class's state. ReproIF runs trigger DML scripts whose
' "repro.if(expr)" sections are chosen by evaluating expr with NCalc. It uses BetweenParentesis to
' extract expr, executes the chosen statements on cnn and logs them in strTriggerDMLs. GetVal,
' SetVal and ConvertVarToValue read, write and substitute "{@name}" variables held as five-column
' rows in lstVariaveis, and AUT variables draw numbers from a SQLite counter through GetNextVal.
' CNumString, RemoveZerosEsquerda and ConvToHTML are standalone text normalisers, and DNSLookup
' tests network reach by ping. The nested CamposNFe keeps a shared list of template field records:
' fill addCampos' fields and call SaveMe per record, then call Search.Item to select one before
' reading Search's properties.
Partial Public Class angNFeXMLGen


#Region "Segunda edicao"

    ''' <summary>
    ''' Splits SQL at each "repro.if" marker. The text before the first marker is always kept, each
    ''' later segment starts with "(expr)" and is kept only when NCalc evaluates expr to True, and
    ''' an "(else)" segment is kept only if no earlier condition was true. Kept pieces are separated
    ''' by the internal "repro.new(dml)" marker and executed one by one when blnExecAtualizacao is
    ''' set. The combined text is appended to strTriggerDMLs even when an error aborts the run.
    ''' </summary>
    Private Sub ReproIF(ByVal SQL As String, ByVal strDLMNome As String)
        ' Set once any condition evaluates true and never reset, so every later else segment in
        ' the same call is dropped.
        Dim blnFoundTrue As Boolean
        Dim lstDML As Array
        Dim item As Integer
        Dim strDml As String = ""
        Dim strItem As String
        Dim strParam As String
        Dim lstItems As Array

        Try
            'Divide o texto pelos repro.if
            lstItems = Split(SQL, "repro.if")

            'Varre os itens
            For item = 0 To lstItems.Length - 1
                'obtem o valor da coleção na posição "item"
                strItem = lstItems(item).ToString.Trim

                If item = 0 Then 'Se for o primeiro item, captura a primeira DML, caso exista.
                    If IsEmpty(strItem) = False Then
                        ' Collapses blank lines in the leading unconditional DML.
                        strDml = Replace(strItem, vbNewLine + vbNewLine, vbNewLine).Trim
                    End If
                Else 'Se o item for 2 em diante, captura as repro.if

                    If IsEmpty(strItem) = False Then

                        'Obtem valor dentro dos Parenteses
                        strParam = BetweenParentesis(strItem)

                        Try
                            'Se não achar nada dentro do repro.if, dispara um exception
                            Select Case strParam
                                Case ""
                                    ' Thrown inside the inner Try, so the catch below still marks
                                    ' the segment and the caller sees this message prefixed with
                                    ' "NCalc:".
                                    Throw New Exception("If não contém expressão, ex: repro.if([expressao]).")
                                Case "else"
                                    ' An else in the first conditional segment has no preceding
                                    ' condition to pair with.
                                    If item = 1 Then Throw New Exception("repro.if(else) não pode vir antes de repro.if([expressao]).")
                                    ' Exit Select leaves this else body out; the loop simply moves
                                    ' on to the next segment.
                                    If blnFoundTrue = True Then Exit Select
                                    ' Turns "(else)" into the statement marker so the else body
                                    ' becomes its own statement in the later split.
                                    strItem = Replace(strItem, "(" & strParam & ")", "repro.new(dml)")
                                    strDml += strItem.Trim
                                    Continue For
                                Case Else
                                    'aqui vai a checagem principal.
                                    Dim e As New NCalc.Expression(strParam, NCalc.EvaluateOptions.NoCache)

                                    ' Only a result whose text is exactly "True" counts; any other
                                    ' value, including a number, leaves the segment out.
                                    If e.Evaluate().ToString = "True" Then
                                        'acha o index da string que contem o parametro e recupera o ValueRight.
                                        strItem = Right(strItem, strItem.Length - (strParam.Length + 2)).Trim

                                        'ok, achou o repro.if, agora vamos iterar e obter a DML dele!
                                        strItem = "repro.new(dml)" + vbNewLine + strItem

                                        ' The leading "(expr)" was cut off by length just above,
                                        ' e.g. "(1=1) INSERT B" minus 3+2 characters leaves
                                        ' "INSERT B", and the marker prefixed to it makes this
                                        ' body a separate statement.
                                        strDml += strItem
                                        blnFoundTrue = True
                                    End If
                            End Select
                        Catch ex As Exception
                            ' The failing segment is added with its condition flagged by an inline
                            ' SQL comment naming strDLMNome, so the text stored in strTriggerDMLs
                            ' shows where evaluation failed.
                            strDml += Replace(strItem, "(" & strParam & ")", "rePro.if(" & strParam & ") /* <== ERRO:NCalc: verifique no gatilho a DML nome [" & strDLMNome & "]! */")
                            Throw New Exception("NCalc: " + ex.Message)
                        End Try

                    End If
                End If
            Next

            'check for create new item.
            If IsEmpty(strDml) Then Exit Sub

            ' For "INSERT A; repro.if(1=1) INSERT B; repro.if(else) INSERT C", strDml here is
            ' "INSERT A;" then the marker and "INSERT B;", the else having been skipped, so this
            ' split yields two statements to run.
            lstDML = Split(strDml, "repro.new(dml)")
            Dim strProg As String = ""
            strDml = Replace(strDml, "repro.new(dml)", "")
            strDml = Replace(strDml, vbNewLine + vbNewLine, vbNewLine)

            For i As Integer = 0 To lstDML.Length - 1
                strProg = lstDML(i).ToString

                ' Skips the empty piece produced when the text starts with a marker, as when there
                ' is no unconditional DML.
                If IsEmpty(strProg) Then Continue For

                ' With blnExecAtualizacao off, the DML is only collected into strTriggerDMLs, not
                ' run.
                If blnExecAtualizacao Then cnn.Execute(strProg)
            Next

            strTriggerDMLs += strDml + vbNewLine
        Catch exp As Exception

            ' Logs what was collected so far, including any flagged segment, before rethrowing
            ' with the "Erro:ReproIF:" prefix.
            strTriggerDMLs += strDml + vbNewLine
            Throw New Exception("Erro:ReproIF:" + exp.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the text inside the first outermost pair of parentheses, keeping nested ones:
    ''' "(a(b)c) x" gives "a(b)c". Text before the first "(" is ignored, no "(" gives an empty
    ''' string, and with no matching ")" the result is everything the scan read after the first "(".
    ''' </summary>
    Private Function BetweenParentesis(ByVal myString As String) As String
        ' Current nesting depth; characters are collected only while it is above zero.
        Dim iStartParen As Integer
        Dim Result As String

        Try
            Dim strChar As String

            Result = ""
            ' Mid is 1-based, so this scans positions 1 through Length-1 and the final character
            ' is not examined.
            For i As Integer = 1 To myString.Length - 1
                strChar = Mid(myString, i, 1)

                Select Case strChar
                    Case "("
                        iStartParen += 1
                        ' The outermost "(" is not part of the result; inner ones are.
                        If iStartParen > 1 Then Result += strChar

                    Case ")"
                        iStartParen = iStartParen - 1
                        ' Depth back to zero means the ")" matching the first "(" was reached.
                        If iStartParen = 0 Then
                            'FINI!
                            Exit For
                        ElseIf iStartParen > 0 Then
                            Result += strChar
                        End If

                    Case Else

                        'Iniciado Pareteses, continua varredura até achar o final "Parenteses)"
                        If iStartParen > 0 Then Result += strChar

                End Select

            Next

            BetweenParentesis = Result
        Catch ex As Exception
            ' Any failure yields an empty string, which ReproIF reports as a missing expression.
            BetweenParentesis = ""
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Keeps only the digits 0-9 in order, e.g. "12.345-6" gives "123456"; input with no digits
    ''' gives "0". Valor is ByRef but is not changed.
    ''' </summary>
    Private Function CNumString(ByRef Valor As String) As String

        Dim intCont As Short
        Dim strConv As String
        Dim strDec As String = ""

        strConv = ""

        For intCont = 1 To Valor.Length
            strDec = Mid(Valor, intCont, 1)
            If strDec Like "[0-9]" Then
                strConv = strConv & strDec
            End If
        Next

        'Se Atoi der qualquer tipo de problema, trata o atoi retornando zero.
        If strConv.Length = 0 Then
            ' The integer 0 assigned to a String becomes "0".
            strConv = 0
        End If

        CNumString = strConv

    End Function

    ''' <summary>
    ''' Drops leading characters until the first one that compares greater than "0", then copies the
    ''' rest unchanged: "00120" gives "120", and "-05" gives "5" because "-" sorts below "0".
    ''' </summary>
    Private Function RemoveZerosEsquerda(ByVal strValor As String) As String

        Dim varLetra As Boolean
        Dim varString As String = ""

        For i As Integer = 1 To strValor.Length
            If Mid(strValor, i, 1) > "0" Then varLetra = True

            If varLetra = True Then
                varString += Mid(strValor, i, 1)
            End If
        Next

        ' If nothing was copied, e.g. "000" or "", the input is returned as is, so an all-zero
        ' value keeps its zeros.
        If varString.Trim = String.Empty Then varString = strValor

        RemoveZerosEsquerda = varString
    End Function

    ''' <summary>
    ''' Copies letters, digits and spaces as they are and replaces each other character with the
    ''' text from the first lstReplacer entry whose element 0 equals it; a character with no entry
    ''' is copied unchanged.
    ''' </summary>
    Private Function ConvToHTML(ByVal strEntrada As String) As String

        Dim strConv As String
        Dim strDec As String

        strDec = ""

        For i As Integer = 1 To strEntrada.Length
            strConv = Mid(strEntrada, i, 1)

            If strConv Like "[a-zA-Z0-9 ]" Then
                strDec += strConv
            Else
                Dim strRep As String = strConv
                For Index As Integer = 0 To lstReplacer.Count - 1
                    ' Element 1 of the matching entry holds the replacement text.
                    If lstReplacer(Index)(0) = strConv Then 'Item(0) é o caracter Alfa original
                        strRep = CStr(lstReplacer(Index)(1))
                        Exit For
                    End If
                Next
                strDec += strRep
            End If
        Next

        Return strDec
    End Function

    Private Function GetVal(ByVal strNome As String) As String

        Dim strVarNome As String
        Dim strVarValor As String
        Dim strVarExtra As String
        Dim strVarTipo As String
        Dim strVarRegraData As String
        Dim intIndex As Integer

        Try
            For intIndex = 0 To lstVariaveis.Count - 1
                strVarNome = "{@" & lstVariaveis(intIndex)(0) & "}"
                strVarValor = lstVariaveis(intIndex)(1)
                strVarExtra = lstVariaveis(intIndex)(2)
                strVarTipo = lstVariaveis(intIndex)(3)
                strVarRegraData = lstVariaveis(intIndex)(4)

                If strVarNome = strNome Then
                    Select Case strVarTipo
                        Case "AUT" 'Automático
                            ' Each read of an AUT variable advances its stored counter through
                            ' GetNextVal, so two reads give two different numbers; the value in
                            ' column 1 is not used here.
                            GetVal = Format(GetNextVal(strNome), strVarRegraData)
                        Case "INT"
                            If IsEmpty(strVarRegraData) = False Then
                                ' The format rule applies only when present, e.g. value "7" with
                                ' rule "000" gives "007".
                                GetVal = Format(CInt(strVarValor), strVarRegraData)
                            Else
                                GetVal = strVarValor
                            End If
                        Case "DBL"
                            If IsEmpty(strVarRegraData) = False Then
                                GetVal = Format(CDbl(strVarValor), strVarRegraData)
                            Else
                                GetVal = strVarValor
                            End If
                        Case Else 'Manual, Data e Editável
                            GetVal = strVarValor
                    End Select
                    Exit Function
                End If
            Next
            GetVal = "{VarNotFound}"
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            GetVal = "{ErrorInSearch}"
        End Try
    End Function

    Private Function ConvertVarToValue(ByVal Valor As String) As String

        Dim strVarNome As String
        Dim strNewNome As String
        Dim strVarValor As String
        Dim strVarTipo As String
        Dim strVarRegraData As String
        Dim intIndex As Integer

        Try

            ' Only strings that are wholly a "{@...}" token, or that contain "{@" at any
            ' position, are processed. Anything else is returned as is.
            If Valor Like "{@*}" Or Valor.IndexOf("{@") >= 0 Then
                ' Every row's value is formatted even if its token is absent from Valor, so one
                ' INT or DBL value that cannot be converted makes the whole call return
                ' "{ErrorInSearch}".
                For intIndex = 0 To lstVariaveis.Count - 1
                    strVarNome = "{@" & lstVariaveis(intIndex)(0) & "}"
                    strNewNome = lstVariaveis(intIndex)(1)
                    strVarValor = lstVariaveis(intIndex)(2)
                    strVarTipo = lstVariaveis(intIndex)(3)
                    strVarRegraData = lstVariaveis(intIndex)(4)

                    Select Case strVarTipo
                        Case "AUT" 'Automático
                            '********************************************************************************
                            'ATENÇÂO AUTONUMERADOR NAO ENGRENADO
                            '********************************************************************************
                        Case "INT"
                            If IsEmpty(strVarRegraData) = False Then
                                strNewNome = Format(CInt(strNewNome), strVarRegraData)
                            End If
                        Case "DBL"
                            If IsEmpty(strVarRegraData) = False Then
                                strNewNome = Format(CDbl(strNewNome), strVarRegraData)
                            End If
                        Case Else 'Manual, Data e Editável
                    End Select
                    ' Replace covers every occurrence of the token in Valor.
                    Valor = Replace(Valor, strVarNome, strNewNome)
                Next
            End If

            Return Valor
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
            ConvertVarToValue = "{ErrorInSearch}"
        End Try
    End Function

    ''' <summary>
    ''' Stores strValor into column 1 of the row whose token equals strNome, normalising numeric
    ''' types first. An unknown name throws, and any exception is rethrown as a new one carrying
    ''' only its message.
    ''' </summary>
    Private Sub SetVal(ByVal strNome As String, ByVal strValor As String)

        Dim strVarNome As String
        Dim strVarValor As String
        Dim strVarExtra As String
        Dim strVarTipo As String
        Dim strVarRegraData As String
        Dim intIndex As Integer

        Try
            For intIndex = 0 To lstVariaveis.Count - 1
                strVarNome = "{@" & lstVariaveis(intIndex)(0) & "}"
                strVarValor = lstVariaveis(intIndex)(1)
                strVarExtra = lstVariaveis(intIndex)(2)
                strVarTipo = lstVariaveis(intIndex)(3)
                strVarRegraData = lstVariaveis(intIndex)(4)

                If strVarNome = strNome Then

                    Select Case strVarTipo
                        Case "INT"
                            ' For INT, non-numeric input stores "0", and numeric input has its
                            ' separators removed, so "1.234" becomes "1234" and "12,5" becomes
                            ' "125".
                            If IsNumeric(strValor) = False Then
                                strValor = 0
                            Else
                                strValor = strValor.Replace(".", "").Replace(",", "")
                            End If
                        Case "DBL"
                            If IsNumeric(strValor) = False Then
                                strValor = 0
                            Else
                                ' For DBL, whatever TrataNull returns has any commas turned into
                                ' dots.
                                strValor = TrataNull(strValor, TypeCode.Double, "")
                                If InStr(strValor, ",") > 0 Then
                                    strValor = strValor.Replace(",", ".")
                                End If
                            End If
                        Case Else 'Manual, Data e Editável
                    End Select


                    ' Column 1 is the value column that GetVal and ConvertVarToValue read.
                    lstVariaveis(intIndex)(1) = strValor
                    Exit Sub
                End If
            Next
            Throw New Exception("A variável " & strNome & " não foi encontrada!")
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Increments the named counter in the SQLite table variaveis and reads back the new value, so
    ''' a counter holding 5 returns 6. The "{@ }" decoration is stripped and single quotes are
    ''' doubled for the SQL literal.
    ''' </summary>
    Private Shared Function GetNextVal(ByVal Nome As String) As Integer

        Try

            Dim nnome As String
            Dim nval As Integer

            nnome = Nome.Replace("@", "").Replace("{", "").Replace("}", "").Replace("'", "''")

            mySQLite.Execute("UPDATE variaveis SET valor=(valor+1) WHERE nome_variavel='" & nnome & "'")
            nval = CInt(mySQLite.ExecuteReturn("SELECT valor FROM variaveis WHERE nome_variavel='" & nnome & "'"))

            Return nval
        Catch ex As Exception
            ' After the error is reported the function ends without a Return, so the caller gets
            ' 0.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when a ping to the fixed host answers within 1000 ms; a timeout or any
    ''' exception gives False.
    ''' </summary>
    Private Function DNSLookup() As Boolean
        Try
            If My.Computer.Network.Ping("www.google.com", 1000) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Partial Public Class CamposNFe
        ''' <summary>
        ''' Count of saved records and the index SaveMe writes next. After Clear the array holds one
        ''' slot while this is 0, so loops are bounded by this count, not by the array length.
        ''' </summary>
        Private Shared intListUbound As Integer
        Private Shared lstCampos() As Campos

        ''' <summary>
        ''' Staging area: callers set these shared fields and then call SaveMe, which copies them
        ''' into a new record. The fields keep their values afterwards, so any field not reassigned
        ''' carries into the next record.
        ''' </summary>
        Class addCampos
            Public Shared intItem As Integer
            Public Shared intIDTemplate As Integer
            Public Shared strTemplate As String
            Public Shared strID As String
            Public Shared strNome As String
            Public Shared strPath As String
            Public Shared strPai As String
            Public Shared strElem As String
            Public Shared strTipo As String
            Public Shared strOcor As String
            Public Shared strTam As String
            Public Shared strDec As String
            Public Shared strDefValue As String
            Public Shared strDesc As String
            Public Shared strObs As String

            Public Shared Sub SaveMe()
                ' Grows the array so that index intListUbound exists, keeping earlier records.
                ReDim Preserve lstCampos(intListUbound)

                With lstCampos(intListUbound)
                    .intItem = intItem
                    .intIDTemplate = intIDTemplate
                    .strTemplate = strTemplate
                    .strID = strID
                    .strNome = strNome
                    .strPath = CStr(strPath)
                    .strPai = CStr(strPai)
                    .strElem = CStr(strElem)
                    .strTipo = CStr(strTipo)
                    .strOcor = CStr(strOcor)
                    .strTam = CStr(strTam)
                    .strDec = CStr(strDec)
                    .strDefValue = CStr(strDefValue)
                    .strDesc = CStr(strDesc)
                    .strObs = CStr(strObs)
                End With
                ' Advanced only after the copy, so it equals the number of stored records.
                CamposNFe.intListUbound += 1
            End Sub
        End Class

        ''' <summary>
        ''' Empties the registry, leaving a one-slot array and a count of zero, so the next SaveMe
        ''' writes slot 0.
        ''' </summary>
        Public Shared Sub Clear()
            ReDim lstCampos(0)
            intListUbound = 0
        End Sub

        ''' <summary>
        ''' Holds one shared selection: Item picks a record, and the read-only properties return its
        ''' fields, or "{NotFound}" (-1 for intItem) while nothing is selected.
        ''' </summary>
        Class Search
            Private Shared intItemFound As Integer
            Private Shared intIDTemaplate As Integer

            ''' <summary>
            ''' Selects the first record whose template and path both match, with braces stripped
            ''' from the path so "{a/b}" is matched as "a/b". Throws when none matches, leaving the
            ''' selection cleared.
            ''' </summary>
            Public Shared Sub Item(ByVal Template As String, ByVal strXPath As String)

                intItemFound = -1

                strXPath = strXPath.Replace("{", "").Replace("}", "")

                For i As Integer = 0 To intListUbound - 1
                    If lstCampos(i).strTemplate = Template AndAlso lstCampos(i).strPath = strXPath Then
                        intItemFound = i
                        Exit Sub
                    End If
                Next

                Throw New Exception("XPath [" + strXPath + "] não foi encontado no template [" + Template + "]")
            End Sub

            ''' <summary>
            ''' Records the template ID of the first record with that template, and throws if the
            ''' template has no records.
            ''' </summary>
            Public Shared Sub Template(ByVal Template As String)

                ' This clears the selection, so the properties return "{NotFound}" (intItem -1)
                ' until Item is called again.
                intItemFound = -1
                For i As Integer = 0 To intListUbound - 1
                    If lstCampos(i).strTemplate = Template Then
                        intIDTemaplate = lstCampos(i).intIDTemplate

                        Exit Sub
                    End If
                Next

                Throw New Exception("Template [" + Template + "] não foi encontado.")
            End Sub

            ''' <summary>
            ''' Returns every path of the template in stored order and clears the selection. An
            ''' unknown template gives an empty list rather than the exception below.
            ''' </summary>
            Public Shared Function GetXPath(ByVal Template As String) As ArrayList
                Try
                    Dim lst As New ArrayList

                    intItemFound = -1

                    For i As Integer = 0 To intListUbound - 1
                        If lstCampos(i).strTemplate = Template Then
                            ' Ends holding the ID of the last matching record.
                            intIDTemaplate = lstCampos(i).intIDTemplate
                            lst.Add(lstCampos(i).strPath.ToString)
                        End If
                    Next

                    Return lst
                Catch ex As Exception
                    Throw New Exception("Template [" + Template + "] não foi encontado.")
                End Try
            End Function

            Public Shared ReadOnly Property intItem() As Integer
                Get
                    If intItemFound = -1 Then Return -1
                    ' Assigning to the property name sets the value the getter returns when it
                    ' ends.
                    intItem = lstCampos(intItemFound).intItem
                End Get
            End Property

            Public Shared ReadOnly Property strID() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strID
                End Get
            End Property

            Public Shared ReadOnly Property strNome() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strNome
                End Get
            End Property

            Public Shared ReadOnly Property strPai() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strPai
                End Get
            End Property

            ''' <summary>
            ''' Finds the parent by comparing each record's strID with the selected record's strPai
            ''' and returns that record's name; the first match is used.
            ''' </summary>
            Public Shared ReadOnly Property strPaiNome() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"

                    Dim i As Integer

                    For i = 0 To intListUbound - 1
                        If lstCampos(i).strID = lstCampos(intItemFound).strPai Then Exit For
                    Next
                    ' When the For loop runs to completion its variable ends one past the last
                    ' index, so i = intListUbound means no parent was found.
                    If i = intListUbound Then Return "{NotFound}"
                    Return lstCampos(i).strNome
                End Get
            End Property

            ''' <summary>
            ''' Same parent search as strPaiNome, returning the parent's strOcor instead.
            ''' </summary>
            Public Shared ReadOnly Property strPaiOcor() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"

                    Dim i As Integer

                    For i = 0 To intListUbound - 1
                        If lstCampos(i).strID = lstCampos(intItemFound).strPai Then Exit For
                    Next
                    If i = intListUbound Then Return "{NotFound}"
                    Return lstCampos(i).strOcor
                End Get
            End Property

            Public Shared ReadOnly Property strElem() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strElem
                End Get
            End Property

            Public Shared ReadOnly Property strTipo() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strTipo
                End Get
            End Property

            Public Shared ReadOnly Property strOcor() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strOcor
                End Get
            End Property

            Public Shared ReadOnly Property strTam() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strTam
                End Get
            End Property

            Public Shared ReadOnly Property strDec() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strDec
                End Get
            End Property

            Public Shared ReadOnly Property strDefValue() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strDefValue
                End Get
            End Property

            Public Shared ReadOnly Property strDesc() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strDesc
                End Get
            End Property

            Public Shared ReadOnly Property strObs() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}"
                    Return lstCampos(intItemFound).strObs
                End Get
            End Property

        End Class

    End Class
End Class
