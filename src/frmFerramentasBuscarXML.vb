' Searches a folder and its immediate subfolders for XML files of a chosen type, and lists each
' file where an element at a given path matches a typed value. Load builds the grid columns and
' the combo lists and restores the last folder. Choosing a file type picks a template, whose field
' paths then fill the field combo. The search button builds the path from the chosen field or the
' typed path and walks the files through VarrePasta and VerificaXML, adding one row per matching
' or unreadable file. The checkbox and cancel button set shared flags that the scan reads, and the
' action combo marks rows or copies marked files.
Imports System.IO

Public Class frmFerramentasBuscarXML

    ''' <summary>
    ''' Holds the last step of the chosen path; CurrentTegFind sets it before each search.
    ''' </summary>
    Dim strCurrentTagFind As String = ""
    ''' <summary>
    ''' Mirrors chkSensitive; VerificaXML reads it to choose between case-sensitive and
    ''' case-insensitive matching.
    ''' </summary>
    Dim blnSensitive As Boolean
    ''' <summary>
    ''' The cancel button sets this flag, and the scan loops check it after each file. VarrePasta
    ''' clears it in Finally, so the next search starts without a pending stop.
    ''' </summary>
    Dim blnStopSearch As Boolean

    Public Sub New()
        InitializeComponent()
        AddHandler dgvXMLs.CellDoubleClick, AddressOf dgvXMLs_CellDoubleClick
    End Sub

    Private Sub frmFerramentasBuscarProtocolos_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This save and the read in Load use the same key, so the folder is kept between sessions.
        SalvaConfig("repro.busca.default.dir", txtPastaProtocolos.Text)
    End Sub

    Private Sub frmFerramentasBuscarProtocolos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling the form while the grid and lists are built keeps the user from acting on
        ' empty controls.
        Me.Enabled = False
        MontaGrid()
        PopularCombo()

        txtPastaProtocolos.Text = BuscaConfig("repro.busca.default.dir")
        Me.Enabled = True
    End Sub

    Private Sub MontaGrid()

        Try

            With dgvXMLs

                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
                .MultiSelect = False

                ' Column order matters: the viewer and copy code read the file path by index 1, so
                ' "Caminho" must stay the second column.
                .AddColumn("SEL", 35, True, DataGridViewContentAlignment.MiddleCenter, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Caminho", 0, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Valor", 0, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("XML", 40, True, DataGridViewContentAlignment.MiddleCenter, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Mensagem", 0, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)

                .FillColumns(True)
                .SelCell("SEL", "X", "")

            End With

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try

    End Sub

    Private Sub PopularCombo()
        Try

            With cmbTipoXML
                ' Each entry holds display text, a file mask for Directory.GetFiles and a hidden
                ' root element that VarrePasta puts in front of the field path. The last entry has
                ' no root, so its typed path must be complete.
                .Add("Protocolos de Autorização de Uso (*procNFe.xml)", "*procNFe.xml", "/nfeProc")
                .Add("Protocolos de Cancelamento de Uso (*procCancNFe.xml)", "*procCancNFe.xml", "/procCancNFe")
                .Add("NFe (*-nfe*.xml)", "*-nfe*.xml", "/NFe")
                .Add("Envio de Lote (*-env-lot*.xml)", "*-env-lot*.xml", "/enviNFe")
                .Add("Arquivos XML (*.xml)", "*.xml", "")
                .SelectedIndex = 0
            End With

            With cmbSearchCase
                ' The value is a Like pattern in which VarrePasta replaces "value" with the typed
                ' text. "*value*" with 123 becomes "*123*" and matches any text containing 123,
                ' while "value" needs an exact match. Characters such as ?, # and [ in the typed
                ' text act as Like wildcards.
                .Add("Que contenha", "*value*", "")
                .Add("Exatamente", "value", "")
                .SelectedIndex = 0
            End With

            With cmbAcao
                ' cmbAcao_SelectedIndexChanged dispatches on these values.
                .Add("Selecionar todos", "select.all", "")
                .Add("Deselecionar todos", "unselect.all", "")
                .Add("Copiar para a pasta...", "copy.to", "")
                .SelectedIndex = 0
            End With

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Dim intX As Short

        'Chk Dir
        If IsEmpty(txtPastaProtocolos.Text) Then
            MsgBox("Caminho inválido!", MsgBoxStyle.Exclamation)
            txtPastaProtocolos.Select()
            Exit Sub
        End If

        ' chk fields
        If IsEmpty(txtValor.Text) Then
            MsgBox("Campo deve ser preenchido!", MsgBoxStyle.Exclamation)
            txtValor.Select()
            Exit Sub
        End If

        ' Runs before the scan so strCurrentTagFind follows the field chosen now.
        CurrentTegFind()
        ' Focus moves to the cancel button so that, with DoEvents keeping the form responsive, the
        ' scan can be stopped with one click.
        cmdCancelar.Select()

        'Start Scan
        intX = VarrePasta()


        ' Shows listed rows over files examined, e.g. "3/120". Error rows count among the listed
        ' ones.
        lblStatus.Text = dgvXMLs.RowCount & "/" & intX & " Arquivo(s) Encontrado(s) "

    End Sub

    Private Sub CurrentTegFind()
        Dim strMyVal As String
        Dim myParts As String()

        ' "#" is the custom entry, meaning the typed path is used.
        If cmbTemplateItens.Value <> "#" Then
            strMyVal = cmbTemplateItens.Value
        Else
            strMyVal = txtXPath.Text
        End If

        ' "/NFe/infNFe/ide/nNF" gives "nNF" as the last part; a path ending in "/" gives an empty
        ' last part.
        myParts = Split(strMyVal, "/")
        strCurrentTagFind = myParts(myParts.Length - 1)

    End Sub

    Private Function VarrePasta() As Short
        Dim intX As Short = 0
        Dim strExt, strSubDir, strFileName, strPathDir, strValue, strXPath As String

        Try
            'Command set
            strPathDir = txtPastaProtocolos.Text
            strExt = ""
            ' The search path is the root element of the chosen file type followed by the field
            ' path. When the field is "#", the typed path is used instead. Example: "/nfeProc" &
            ' "/NFe/infNFe/ide/nNF" gives "/nfeProc/NFe/infNFe/ide/nNF". The template fields
            ' already begin at /NFe, so the NFe type puts no root in front of them.
            strXPath = IIf(cmbTemplateItens.Value <> "#", IIf(cmbTipoXML.ValueHidden = "/NFe", "", cmbTipoXML.ValueHidden) & cmbTemplateItens.Value, cmbTipoXML.ValueHidden & txtXPath.Text)
            strValue = cmbSearchCase.Value.ToString.Replace("value", txtValor.Text)

            ' Clearing first makes each search list only its own results.
            dgvXMLs.Rows.Clear()
            strExt = cmbTipoXML.Value

            'Start search in the current dir
            For Each strFileName In Directory.GetFiles(strPathDir, strExt)
                ' DoEvents lets the cancel click and label updates run during the scan; without it
                ' blnStopSearch could not change until the scan ended.
                Application.DoEvents()
                lblStatus.Text = strFileName
                intX += 1
                VerificaXML(strFileName, strXPath, strValue)
                ' Exit Try skips the Return, but Finally still sets the result, so a cancelled
                ' scan reports the files examined so far.
                If blnStopSearch Then Exit Try
            Next strFileName

            'Start search in the subdir
            For Each strSubDir In Directory.GetDirectories(strPathDir)
                For Each strFileName In Directory.GetFiles(strSubDir, strExt)
                    Application.DoEvents()
                    lblStatus.Text = strFileName
                    intX += 1
                    VerificaXML(strFileName, strXPath, strValue)
                    If blnStopSearch Then Exit Try
                Next strFileName
            Next strSubDir

            Return intX

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            ' Assigning the function name in Finally makes the count the result on every path,
            ' including after an exception caught above.
            VarrePasta = intX
            blnStopSearch = False
        End Try

    End Function

    ''' <summary>
    ''' Lists the file when an element at the path (default namespace left out) matches the pattern,
    ''' with Like, ignoring case unless "sensitive" is checked; a file that is not XML is listed with
    ''' its error.
    ''' </summary>
    Private Sub VerificaXML(ByVal strFileName As String, ByVal strXPath As String, ByVal strValue As String)
        Try
            Dim xmlDoc As New Xml.XmlDocument
            xmlDoc.XmlResolver = Nothing
            ' Removing default namespace declarations lets unprefixed paths such as "/nfeProc/NFe"
            ' match. Without it the elements would sit in a namespace, and SelectNodes would find
            ' nothing.
            xmlDoc.LoadXml(System.Text.RegularExpressions.Regex.Replace(File.ReadAllText(strFileName), "\sxmlns=""[^""]*""", ""))
            ' A file is listed once, for its first matching node, since Exit Sub ends the loop.
            For Each node As Xml.XmlNode In xmlDoc.SelectNodes(strXPath)
                ' Lowering both sides gives case-insensitive matching; the wildcard characters are
                ' not changed by ToLower.
                If IIf(blnSensitive, node.InnerText Like strValue, node.InnerText.ToLower Like strValue.ToLower) Then
                    dgvXMLs.Rows.Add("", strFileName, node.InnerText, "OK", "")
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            ' Any failure here adds an ERRO row with the message, whether the file can't be read,
            ' the XML is bad or the path expression is invalid. An invalid path therefore shows as
            ' an error on every file.
            dgvXMLs.Rows.Add("", strFileName, "", "ERRO", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the file in the XML viewer, read-only, with the searched value marked.
    ''' </summary>
    Private Sub dgvXMLs_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' A double-click on the header gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        With New frmXMLViewer
            .FilePath = dgvXMLs.Item(e.RowIndex, 1)
            .FindString = txtValor.Text
            .FileReadOnly = True
            .Open()
        End With
    End Sub

    Private Sub cmdPastaProtocolos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPastaProtocolos.Click
        Me.SetFolder(txtPastaProtocolos, "Pasta onde serão aramazenados os procolos de distribuição gerados automaticamente pelo aplicativo.")
    End Sub

    ''' <summary>
    ''' On cancel, SelectedPath keeps the path the dialog opened with, so the text box keeps its
    ''' folder.
    ''' </summary>
    Private Sub SetFolder(ByVal objName As MivirexTextBox, ByVal strTexto As String)
        With New FolderBrowserDialog
            .SelectedPath = objName.Text
            .Description = strTexto
            .ShowDialog()
            objName.Text = .SelectedPath
        End With
    End Sub

    ''' <summary>
    ''' Returns SelectedPath whichever button closes the dialog; with no starting path a cancel
    ''' returns empty, which CopiarPara treats as no choice.
    ''' </summary>
    Private Function GetFolder(ByVal strTexto As String) As String
        With New FolderBrowserDialog
            .Description = strTexto
            .ShowDialog()
            Return .SelectedPath
        End With
    End Function


    Private Sub cmbTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTemplate.SelectedIndexChanged
        Try
            With cmbTemplateItens
                ' Lists only items whose elem is 'E' or 'CE'. Each shows "id - path" and carries
                ' the path as its value, which CurrentTegFind, VarrePasta and
                ' cmbTemplateItens_Leave read.
                .SQL = "SELECT id ||' - '|| path, path FROM templates_itens WHERE (elem='E' OR elem='CE') AND id_template=" & cmbTemplate.Value & " " & _
                "ORDER BY id ASC"
                .Reload()
                ' The custom entry is added after Reload so it is always offered; index -1 leaves
                ' nothing chosen until the user picks.
                .Add("# PERSONALIZADO", "#", "")
                .SelectedIndex = -1
            End With
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub cmbTipoXML_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoXML.SelectedIndexChanged
        Dim strTemplate As String
        Try
            ' The three NFe roots share the NFeDados template. The plain *.xml type gets an empty
            ' name, so no template is found and only the custom entry is left.
            Select Case cmbTipoXML.ValueHidden
                Case "/nfeProc", "/NFe", "/enviNFe"
                    strTemplate = "NFeDados"
                Case "/procCancNFe"
                    strTemplate = "NFeCancela"
                Case Else
                    strTemplate = ""
            End Select

            With cmbTemplate
                .SQL = "SELECT template, id_template FROM templates WHERE template='" & strTemplate & "' ORDER BY id_template ASC"
                .Reload()
            End With

            With cmbTemplateItens
                ' Clearing drops the field paths of the previous type's template.
                .Clear()
                .Add("# PERSONALIZADO", "#", "")
                .SelectedIndex = -1
            End With

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub cmbAcao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAcao.SelectedIndexChanged
        Dim intX As Short

        With dgvXMLs
            Select Case cmbAcao.Value
                Case "select.all"
                    For intX = 0 To .Rows.Count - 1
                        .Rows(intX).Cells("SEL").Value = "X"
                    Next intX
                Case "unselect.all"
                    For intX = 0 To .Rows.Count - 1
                        .Rows(intX).Cells("SEL").Value = ""
                    Next intX
                Case "copy.to"
                    CopiarPara()
            End Select
        End With
        ' Resetting to -1 leaves nothing chosen, so picking the same action again raises this
        ' handler again.
        cmbAcao.SelectedIndex = -1
    End Sub

    Private Sub CopiarPara()
        Dim strFileSource, strDirTarget, strFileTarget As String
        Dim intX As Integer
        Dim myParts As String()

        strDirTarget = GetFolder("Selecione a pasta que deseja salvar uma cópia.")
        strFileSource = ""
        strFileTarget = ""

        If IsEmpty(strDirTarget) Then Exit Sub

        With dgvXMLs
            For intX = 0 To .Rows.Count - 1
                ' Only rows marked "X" are copied; new rows start with SEL empty.
                If .Rows(intX).Cells("SEL").Value = "X" Then
                    Application.DoEvents()

                    strFileSource = .Item(intX, 1)

                    ' Splitting on both separators takes the file name from either form, e.g.
                    ' "C:\xml\a\123-procNFe.xml" gives "123-procNFe.xml".
                    myParts = strFileSource.Split("\"c, "/"c)
                    strFileTarget = strDirTarget & "\" & myParts.GetValue(myParts.Length - 1)

                    ' Overwrite is on, so a file of the same name in the target is replaced.
                    ' Same-named files from different subfolders end as one copy, the last one
                    ' processed.
                    File.Copy(strFileSource, strFileTarget, True)
                    lblStatus.Text = strFileTarget

                End If
            Next intX
        End With

        lblStatus.Text = "Arquivos copiados com sucesso!"

    End Sub

    Private Sub cmbTemplateItens_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTemplateItens.Leave
        If cmbTemplateItens.Value <> "#" Then
            ' Fills the typed path with the full path this field gives in VarrePasta, so the user
            ' can switch to "#" and edit it.
            txtXPath.Text = IIf(cmbTipoXML.ValueHidden = "/NFe", "", cmbTipoXML.ValueHidden) & cmbTemplateItens.Value
        End If
    End Sub

    Private Sub chkSensitive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSensitive.CheckedChanged
        blnSensitive = chkSensitive.Checked
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Has effect only while VarrePasta runs, which checks the flag after each file.
        blnStopSearch = True
    End Sub
End Class
