Imports System.IO

Module modFuncoes

    ''' <summary>
    ''' Shows the message, unless silent, and appends it to erros.log beside the exe.
    ''' </summary>
    Public Sub SendError(ByVal Mensagem As String, Optional ByVal StackTrace As String = "", Optional ByVal Silencioso As Boolean = False, Optional ByVal Gatilho As String = "", Optional ByVal MensagemUsuario As String = "", Optional ByVal CodErro As String = "")
        Try
            File.AppendAllText(strAppPath & "\erros.log", Format(Now, "yyyy-MM-dd HH:mm:ss") & " [" & Gatilho & "|" & CodErro & "] " & Mensagem & " " & MensagemUsuario & vbNewLine & StackTrace & vbNewLine)
        Catch
        End Try
        If Not Silencioso Then MsgBox(Mensagem & IIf(IsEmpty(MensagemUsuario), "", vbNewLine & MensagemUsuario), MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Nothing or DBNull counts as empty; the value is then converted to Tipo, and a numeric type
    ''' that receives no number gives 0. A mask formats the converted value (2 with "00" gives "02");
    ''' an empty one leaves it as converted.
    ''' </summary>
    Public Function TrataNull(ByVal Valor As Object, ByVal Tipo As TypeCode, Optional ByVal Mascara As String = "") As Object
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Valor = ""
        If Tipo = TypeCode.String Then
            Valor = CStr(Valor)
        ElseIf Not IsNumeric(Valor) Then
            Valor = Convert.ChangeType(0, Tipo)
        Else
            Valor = Convert.ChangeType(Valor, Tipo)
        End If
        If Mascara <> "" Then Return Format(Valor, Mascara)
        Return Valor
    End Function

    Public Function IsEmpty(ByVal Valor As Object) As Boolean
        Return Valor Is Nothing OrElse IsDBNull(Valor) OrElse CStr(Valor).Trim = ""
    End Function

    Public Function BuscaConfig(ByVal Nome As String) As String
        Return TrataNull(mySQLite.ExecuteReturn("SELECT valor FROM configuracoes WHERE nome=@p0", Nome), TypeCode.String, "")
    End Function

    ''' <summary>
    ''' Updates the setting, or adds it when the name is not there yet.
    ''' </summary>
    Public Sub SalvaConfig(ByVal Nome As String, ByVal Valor As String)
        mySQLite.Execute("UPDATE configuracoes SET valor=@p1 WHERE nome=@p0", Nome, Valor)
        If mySQLite.RowsAffected = 0 Then mySQLite.Execute("INSERT INTO configuracoes(nome, valor) VALUES(@p0, @p1)", Nome, Valor)
    End Sub

    ''' <summary>
    ''' Empties the text boxes, combos and check boxes inside the container, at any depth.
    ''' </summary>
    Public Sub LimpaForm(ByVal Container As Control)
        For Each ctrl As Control In Container.Controls
            If TypeOf ctrl Is TextBoxBase Then
                ctrl.Text = ""
            ElseIf TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).SelectedIndex = -1
            ElseIf TypeOf ctrl Is CheckBox Then
                CType(ctrl, CheckBox).Checked = False
            ElseIf ctrl.Controls.Count > 0 Then
                LimpaForm(ctrl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The folder as typed, without surrounding blanks or a trailing separator; a relative one
    ''' (e.g. "schemas") is taken beside the exe.
    ''' </summary>
    Public Function FolderPattern(ByVal Caminho As String) As String
        Caminho = Caminho.Trim.TrimEnd("\"c, "/"c)
        If Caminho <> "" AndAlso Not Path.IsPathRooted(Caminho) AndAlso Not Caminho Like "?:*" Then Caminho = strAppPath & "\" & Caminho
        Return Caminho
    End Function

    ''' <summary>
    ''' Creates Pasta\yyyyMM when missing and returns it with a trailing separator.
    ''' </summary>
    Public Function CreateDateDir(ByVal Pasta As String) As String
        Dim strFolder As String = Pasta & "\" & Format(DateTime.Now, "yyyyMM")
        If Not Directory.Exists(strFolder) Then Directory.CreateDirectory(strFolder)
        Return strFolder & "\"
    End Function

    ''' <summary>
    ''' Closes the find/replace windows of the form's editors.
    ''' </summary>
    Public Sub CloseFindReplace(ByVal Container As Control)
        For Each ctrl As Control In Container.Controls
            If TypeOf ctrl Is ScintillaNet.Scintilla Then CType(ctrl, ScintillaNet.Scintilla).FindReplace.Window.Close()
            If ctrl.Controls.Count > 0 Then CloseFindReplace(ctrl)
        Next
    End Sub

    ''' <summary>
    ''' Validates the file against schemas\Nome.xsd beside the exe (ValidaXML) and reads it into Xml. The
    ''' problems found are shown, and False returned.
    ''' </summary>
    Public Function ValidaSchema(ByVal Nome As String, ByVal Arquivo As String, ByRef Xml As String) As Boolean
        ValidaXML.xmlns = Nothing
        ValidaXML.Run(Arquivo, strAppPath & "\schemas\" & Nome & ".xsd")
        If Not ValidaXML.Valido Then
            SendError(ValidaXML.Err.Full, "ValidaSchema(" & Nome & ")", False)
            Return False
        End If
        Xml = File.ReadAllText(Arquivo)
        Return True
    End Function

    ''' <summary>
    ''' The text with its XML declaration saying UTF-8 (the string itself is Unicode; the bytes are
    ''' written as UTF-8 when saved).
    ''' </summary>
    Public Function UTF8_Encode(ByVal Texto As String) As String
        Return Text.RegularExpressions.Regex.Replace(Texto, "(<\?xml[^>]*encoding\s*=\s*[""'])[^""']*", "${1}UTF-8", Text.RegularExpressions.RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' The number inside a token such as "[3]".
    ''' </summary>
    Public Function CNum(ByVal Valor As Object) As Double
        Return Val(Text.RegularExpressions.Regex.Replace(CStr(Valor), "[^0-9.\-]", ""))
    End Function

    ''' <summary>
    ''' A grid value as the string the database is queried with.
    ''' </summary>
    Public Function LetBD(ByVal Valor As Object) As String
        Return TrataNull(Valor, TypeCode.String, "")
    End Function

    ''' <summary>
    ''' A number written through a format mask, e.g. "123" with "00000" gives "00123".
    ''' </summary>
    Public Function Mask(ByVal Valor As String, ByVal Mascara As String) As String
        Return Format(CDec(Valor), Mascara)
    End Function

    ''' <summary>
    ''' Only the digits of the value, e.g. "12.345.678/0001-95" gives "12345678000195".
    ''' </summary>
    Public Function TrataNumero(ByVal Valor As String) As String
        Return Text.RegularExpressions.Regex.Replace(Valor, "[^0-9]", "")
    End Function

    ''' <summary>
    ''' The text as a date written dd/MM/yyyy (the mask's "00/00/0000"), or "" when it is not one.
    ''' </summary>
    Public Function ValidaData(ByVal Texto As String, ByVal Mascara As String) As String
        Dim datData As Date
        If Date.TryParseExact(Texto, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, datData) Then Return datData.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        Return ""
    End Function

    ''' <summary>
    ''' The time as HH:mm (HHhmm for a mask with "h"), or "" when the text is not a time.
    ''' </summary>
    Public Function ValidaHora(ByVal Texto As String, ByVal Mascara As String) As String
        Dim strHora As String = Texto.Replace("h", ":")
        If Not IsDate(strHora) Then Return ""
        Return Format(CDate(strHora), IIf(Mascara.Contains("h"), "HH\hmm", "HH:mm"))
    End Function

End Module
