' A test form for the NFe generation engine, with buttons for loading configuration, running the
' process once or on a timer, querying web service status, and editing XML. The run buttons and
' timer group start disabled and are enabled only after configuration loads. Before each run,
' validacao.xml is overwritten with a placeholder. After a single run, that file is shown in the
' output editor, so a run that writes nothing shows the placeholder. The input editor is shared by
' the import, indent, test-load and status-query actions.
Imports System.Xml

Public Class frmGatilhosTestes
    Private strXML As String
    ''' <summary>
    ''' Counts timer ticks, starting at 1. Each tick compares it against the limit typed in
    ''' txtTimerQtde.
    ''' </summary>
    Private intLoopings As Short

    ''' <summary>
    ''' The shared connection string is set before the loader calls, which run in a fixed sequence.
    ''' If any of them throws, the catch skips the button enabling below, so the run actions stay
    ''' disabled.
    ''' </summary>
    Private Sub cmdCarregaConfigs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCarregaConfigs.Click
        Try

            Dim objNFeGerarXML As New angNFeXMLGen
            Dim xDoc As XmlDocument = New XmlDocument()

            'Popula as configurações regionais
            With objNFeGerarXML
                .Reset()
                angNFeXMLGen.myConnString = strMyDBString
                .LoadConfigsFunctions()
                .LoadCamposNFe()
                .LoadTriggers()
                .LoadWebServices()
                .LoadCertificado("")
            End With

            'Limpar memória
            objNFeGerarXML = Nothing

            MsgBox("Novas configurações carregadas com sucesso!", MsgBoxStyle.Exclamation)

            'Habilita os botões
            gpbTimer.Enabled = True
            Me.cmdIniciaProcesso.Enabled = True
            Me.cmdConsultarStatusSefaz.Enabled = True

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try

    End Sub

    ''' <summary>
    ''' The placeholder is written first, so leftover output from an earlier run cannot be mistaken
    ''' for this run's result.
    ''' </summary>
    Private Sub cmdIniciaProcesso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciaProcesso.Click
        'Limpa o arquivo de validação XML
        Call LimparArquivoValidacao()

        'Inicia processo
        Call InicarProcesso()
    End Sub

    ''' <summary>
    ''' Copies the checkbox and combo settings onto a fresh engine, then runs StartProcess once
    ''' between DBConnect and DBDisconnect. Debug fields and the validation file are then shown, and
    ''' the elapsed time is always reported in the status label.
    ''' </summary>
    Private Sub InicarProcesso()
        Dim StopWach As New Stopwatch
        StopWach.Start()
        Dim ts As TimeSpan
        Try

            Dim objNFeGerarXML As New angNFeXMLGen
            Dim xDoc As XmlDocument = New XmlDocument()

            'Inicia o processo
            lblStatus.Text = "Processo Iniciado [" & Format(Now, "HH:mm:ss") & "]"
            With objNFeGerarXML
                .DBConnect()
                ' The Try/Finally guarantees DBDisconnect even when StartProcess or a setting
                ' assignment throws. The exception then reaches the outer Catch.
                Try
                .DebugMode = chkGravaDebugXML.Checked
                .SendToWS = chkEnviarSEFAZ.Checked
                .ExecRotinas = chkExecutaAtualizacoes.Checked
                .tpAmb = cmbAmbiente.Value
                .cUFWS = cmbNFeWebServices.Value
                .cUFOrigem = cmbNFeUFOrigem.Value
                ' A non-numeric timeout throws here, before StartProcess runs.
                .wsTimeOut = CType(txtWSTimeOut.Text, Integer)
                .StartProcess()
                Finally
                    .DBDisconnect()
                End Try

                'Exibe valores do debug
                With New angNFeXMLGen.OnDebug
                    txtDebugTrigger.Text = .Trigger
                    txtDebugCodErro.Text = .CodErro
                    txtDebugMensagem.Text = .Mensagem
                    txtDebugExMensagem.Text = .ExMensagem
                    txtDebugSqlPosGatilho.Text = .SQLPosGatilho
                    txtDebugXMLAtual.Text = .CurrentXML

                    'Atualiza os editores
                    txtDebugSqlPosGatilho.Update()
                    txtDebugXMLAtual.Update()
                End With

            End With

            'Exibe o XML de ERRO
            Call OpenDebugXML()

            'Ir para a tab de erros
            tabTestes.SelectedIndex = 2

            'Limpar memória
            objNFeGerarXML = Nothing

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            ' This runs on success and on failure, so the "Processo Iniciado" label is always
            ' replaced by the elapsed time.
            StopWach.Stop()
            ts = StopWach.Elapsed
            lblStatus.Text = "Tempo gasto [" & String.Format("{0:00}:{1:00}:{2:00}.{3:00}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds \ 10) & "]"
        End Try
    End Sub

    ''' <summary>
    ''' Builds a consStatServ request from the selected environment and origin UF code, and sends
    ''' whatever text is in the input editor. If the user declines the overwrite prompt, their own
    ''' edited XML is sent instead. The reply is shown in the debug XML editor.
    ''' </summary>
    Private Sub cmdConsultarStatusSefaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultarStatusSefaz.Click
        Try
            Dim objNFeWS As New angNFeXMLGen
            Dim objWebService As NFeWebService200 = New NFeWebService200
            Dim xmlEntrada As String = ""
            Dim xmlRetorno As String = ""
            Dim msgRetorno As String = ""

            'Conexão
            With objNFeWS
                .cUFWS = cmbNFeWebServices.Value
                .tpAmb = cmbAmbiente.Value
                .wsTimeOut = CType(txtWSTimeOut.Text, Integer)

                'XML do serviço de teste
                xmlEntrada = "<?xml version=""1.0"" encoding=""UTF-8""?>" &
                             "<consStatServ xmlns=""http://www.portalfiscal.inf.br/nfe"" versao=""2.00"">" &
                             "<tpAmb>" & cmbAmbiente.Value & "</tpAmb>" &
                             "<cUF>" & cmbNFeUFOrigem.Value & "</cUF>" &
                             "<xServ>STATUS</xServ>" &
                             "</consStatServ>"

                'Alterar o editor se for preciso
                With txtXMLInput
                    ' An empty editor is filled silently. Non-empty text is replaced only if the
                    ' user answers Yes.
                    If IsEmpty(.Text) Then
                        txtXMLInput.Text = xmlEntrada
                        txtXMLInput.Update()
                    ElseIf MsgBox("Posso alterar o XML para ser enviado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        txtXMLInput.Text = xmlEntrada
                        txtXMLInput.Update()
                    End If
                End With

                'Envia para o WebService
                With objWebService
                    .cUFOrigem = cmbNFeUFOrigem.Value
                    .wsTimeOut = CType(txtWSTimeOut.Text, Integer)
                    .NFeStatusServico(txtXMLInput.Text, xmlRetorno, msgRetorno, "", "")
                End With
            End With

            'Exibe valores do debug
            txtDebugXMLAtual.Text = xmlRetorno
            txtDebugXMLAtual.Update()

            'Ir para a tab de erros
            tabTestes.SelectTab(2)
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the form closes and passes the form to CloseFindReplace.
    ''' </summary>
    Private Sub frmGatilhosTestes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call CloseFindReplace(Me)
    End Sub

    ''' <summary>
    ''' The environment list maps Homologação to "2" and Producao to "1". SelectedIndex 0 makes "2"
    ''' the default. Both UF combos load from the ufs table, and their Buscar property is set to
    ''' "35".
    ''' </summary>
    Private Sub frmGatilhosTestes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Inicia controles

            'Ambiente
            With Me.cmbAmbiente
                .Clear()
                .Add("Homologação", "2", "")
                .Add("Producao", "1", "")
                .SelectedIndex = 0
            End With

            'Web Services
            With cmbNFeWebServices
                .Clear()
                .SQL = "SELECT descricao, cod_uf FROM ufs ORDER BY descricao ASC"
                .Reload()
                .Buscar = "35"
            End With


            With cmbNFeUFOrigem
                .Clear()
                .SQL = "SELECT descricao, cod_uf FROM ufs WHERE (cod_uf BETWEEN '01' AND '99') ORDER BY descricao ASC "
                .Reload()
                .Buscar = "35"
            End With

            'Desabilita os botões
            gpbTimer.Enabled = False
            Me.cmdIniciaProcesso.Enabled = False
            Me.cmdConsultarStatusSefaz.Enabled = False

            'Timeout
            Me.txtWSTimeOut.Text = BuscaConfig("nfe.ws.timeout")
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' PreserveWhitespace keeps the file's original layout in the output editor.
    ''' </summary>
    Private Sub OpenDebugXML()
        Dim objXML As New XmlDocument
        With objXML
            .PreserveWhitespace = True
            ' This reads from strAppPath, where LimparArquivoValidacao also writes.
            .Load(strAppPath & "\validacao.xml")

            txtXMLOut.Text = .OuterXml
            txtXMLOut.Update()
        End With
    End Sub

    Private Sub tbXML_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbXML.ItemClicked
        ' Dispatch depends on the clicked item's Tag value. A tag with no matching case does
        ' nothing.
        Select Case e.ClickedItem.Tag
            Case "IMP"
                Call XMLImportFile()
            Case "GR"
            Case "IDT"
                Call XMLIdentacao()
            Case "TST"
                Call LoadXML()
        End Select
    End Sub

    ''' <summary>
    ''' Replaces the editor text with the XMLin value of an angXML instance loaded from that same
    ''' text.
    ''' </summary>
    Private Sub LoadXML()
        With New angXML
            .LoadXMLString(txtXMLInput.Text)
            txtXMLInput.Text = .XMLin
        End With
    End Sub

    Private Sub XMLImportFile()
        Dim fName As String = ""
        Dim fOpen As System.Windows.Forms.OpenFileDialog
        Dim xDoc As XmlDocument
        Try
            'Elemento XML
            xDoc = New XmlDocument

            'Selecionar arquivo no disco rígido
            fOpen = New System.Windows.Forms.OpenFileDialog
            With fOpen
                .Title = "Arquivos XML"
                .Filter = strXMLDialogFilters
                .ShowDialog()
                fName = .FileName
            End With

            'Conferência se foi selecionado
            If Trim(fName) = "" Then Exit Sub

            'Carrega o arquivo no XML
            With xDoc
                ' With no resolver, external DTDs and entities referenced by the file are not
                ' fetched.
                .XmlResolver = Nothing
                .PreserveWhitespace = True
                .Load(fName)
                txtXMLInput.Text = .OuterXml
            End With

            'formata o XML
            Call XMLIdentacao()

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Reparses the editor text and writes it back with indentation through an in-memory stream. If
    ''' the text is not well-formed, LoadXml throws, the error is reported, and the editor keeps its
    ''' text.
    ''' </summary>
    Private Sub XMLIdentacao()
        Try
            Dim ms As New System.IO.MemoryStream()
            Dim xmlTextWriter As New XmlTextWriter(ms, Nothing)
            Dim xDoc As New XmlDocument
            Dim sReader As System.IO.StreamReader

            'Carregar o elemento XML
            xDoc.XmlResolver = Nothing
            xDoc.LoadXml(txtXMLInput.Text)

            'Formatar
            xmlTextWriter.Formatting = Formatting.Indented
            ' WriteContentTo writes the document's children, including any XML declaration node.
            ' The writer was created with no encoding, so it writes UTF-8.
            xDoc.WriteContentTo(xmlTextWriter)
            xmlTextWriter.Flush()
            ' The writer leaves the stream position at the end, so the stream must be rewound.
            ' Without the seek, ReadToEnd would return an empty string.
            ms.Seek(0, System.IO.SeekOrigin.Begin)

            'Exibe no editor
            sReader = New System.IO.StreamReader(ms)
            txtXMLInput.Text = sReader.ReadToEnd()
            txtXMLInput.Update()

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Each click clears the validation file, then starts or stops the timer, depending on its
    ''' current state.
    ''' </summary>
    Private Sub cmdIniciaTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciaTimer.Click
        'Limpa o arquivo de validação XML
        Call LimparArquivoValidacao()

        'Inicia processo
        Call IniciaTimer()
    End Sub

    ''' <summary>
    ''' Resets the loop counter and sets the interval from the nfe.timer config value. Enabled is
    ''' toggled rather than set, so a second call stops a running timer.
    ''' </summary>
    Private Sub IniciaTimer()
        Try
            Dim nfeTimer As New angNFeXMLGen
            Dim xDoc As XmlDocument = New XmlDocument()

            'Inicia os parametros para o processo
            lblStatus.Text = "Timer Iniciado [" & Format(Now, "HH:mm:ss") & "]"

            With nfeTimer
                .DebugMode = chkGravaDebugXML.Checked
                .SendToWS = chkEnviarSEFAZ.Checked
                .ExecRotinas = chkExecutaAtualizacoes.Checked
                .tpAmb = cmbAmbiente.Value
                .cUFWS = cmbNFeWebServices.Value
                .cUFOrigem = cmbNFeUFOrigem.Value
                .wsTimeOut = CType(txtWSTimeOut.Text, Integer)
            End With
            nfeTimer = Nothing

            'Inicia o timer
            intLoopings = 1
            With tmrGatilhos
                ' Interval is in milliseconds. A non-numeric or zero value makes this assignment
                ' throw, and the catch reports it.
                .Interval = CType(TrataNull(BuscaConfig("nfe.timer"), TypeCode.Int32, ""), Integer)
                .Enabled = Not .Enabled
            End With

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' The timer is disabled for the length of each tick so that a slow StartProcess cannot start
    ''' overlapping ticks. It is re-enabled only when the tick finishes normally. An exception
    ''' leaves it stopped.
    ''' </summary>
    Private Sub tmrGatilhos_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrGatilhos.Tick
        Dim StopWach As New Stopwatch
        StopWach.Start()
        Dim ts As TimeSpan
        Dim nfeTimer As angNFeXMLGen

        tmrGatilhos.Enabled = False
        Try
            'Trata a contagem
            If intLoopings > TrataNull(txtTimerQtde.Text, TypeCode.Int16, "") Then
                lblStatus.Text = "Total de loopings atingido [" & Now.ToLongTimeString.ToString() & "]"
                tmrGatilhos.Enabled = False
                Exit Sub
            Else
                ' Each tick creates its own engine, wrapping StartProcess in DBConnect and
                ' DBDisconnect, as a single run does.
                nfeTimer = New angNFeXMLGen
                With nfeTimer
                    .DBConnect()
                    Try
                        .StartProcess()
                    Finally
                        .DBDisconnect()
                    End Try
                End With
                nfeTimer = Nothing
                StopWach.Stop()
                ts = StopWach.Elapsed
            End If

            ' Milliseconds \ 10 shows hundredths of a second. For example, 1.234 s elapsed shows
            ' as 00:00:01.23.
            lblStatus.Text = "Tempo gasto looping " & intLoopings & " [" & String.Format("{0:00}:{1:00}:{2:00}.{3:00}", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds \ 10) & "]"
            intLoopings += 1
            tmrGatilhos.Enabled = True

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, True, "", "", "")
            lblStatus.Text = "Erro ao inciar triggers: " & ex.Message

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites validacao.xml with a comment and an empty Repro element, using myXmlSettings. Any
    ''' error is swallowed, so if the write fails, the previous file content stays and is what
    ''' OpenDebugXML later shows.
    ''' </summary>
    Private Sub LimparArquivoValidacao()
        Dim objXMLWriter As XmlWriter

        Try
            objXMLWriter = XmlWriter.Create(strAppPath & "\validacao.xml", myXmlSettings)

            With objXMLWriter
                .WriteComment("Sua rotina não criou, não retornou ou não validou XML.")
                .WriteStartElement("Repro")
                .WriteEndElement()
                .Flush()
                .Close()
            End With

        Catch ex As Exception

        End Try
    End Sub

End Class
