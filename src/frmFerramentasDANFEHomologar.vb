''' <summary>
''' Lets the user approve Crystal Reports .rpt layouts for printing DANFEs and keeps the approved
''' list in the SQLite table danfes, each row holding the file name, a description, a layout type
''' and the file's MD5. Approval runs in stages: HomolgarDANFE loads the chosen report and lists
''' every data field missing from dsDANFE and each required object that is absent. Only with no
''' findings does DANFELiberado fill the data panel with the name and hash. cmdHomologar_Click then
''' checks the input, and GravarDANFE copies the file into strAppPath\danfes and inserts or updates
''' its row. ValidarDANFES rechecks each stored row against its file in that folder, removing rows
''' whose file is gone or whose hash differs. strFilePath carries the opened file between these
''' stages, and blnDANFESvalidados makes closing the form run the validation if the user has not.
''' </summary>
Public Class frmFerramentasDANFEHomologar
    ''' <summary>
    ''' Reused by each homologation: loaded from the chosen file, searched by BuscarObjectName while
    ''' loaded, then closed.
    ''' </summary>
    Private myCR As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Full path of the last .rpt returned by AbrirArquivo; DANFELiberado hashes it and GravarDANFE
    ''' copies from it, so it must still name the checked file when the save button is clicked.
    ''' </summary>
    Private strFilePath As String = ""
    ''' <summary>
    ''' Set only when ValidarDANFES runs to the end without an exception; while False, closing the
    ''' form triggers a validation.
    ''' </summary>
    Private blnDANFESvalidados As Boolean

    Private Sub frmFerramentasDANFEHomologar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not blnDANFESvalidados Then
            MsgBox("Você não validou os DANFES já existentes na lista, terei que validá-los!", MsgBoxStyle.Exclamation)
            ' The close is cancelled whenever validation returns False, either because the user
            ' claimed a changed or missing file and must homologate again, or because validation
            ' hit an exception.
            e.Cancel = Not ValidarDANFES()
        End If
    End Sub

    Private Sub frmFerramentasDANFEHomologar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The value of each entry is what GravarDANFE stores in danfes.tipo; cmdHomologar_Click
        ' rejects a value of zero.
        With Me.cmbTipo
            .Clear()
            .Add("Retrato", "1", "")
            .Add("Paisagem", "2", "")
            .SelectedIndex = 0
        End With
        MontaGrid()

        ' The data panel stays disabled until a report passes the checks in HomolgarDANFE.
        gpbDados.Enabled = False
    End Sub

    Private Sub MontaGrid()
        Try
            ' Lists the homologated DANFEs straight from the danfes table; Reload is called again
            ' after every validation and save so the list follows the table.
            With dgvResult
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .MultiSelect = False
                .ConnectionString = strMyDBString
                .TypeConnection = MivirexGridView.EnumTypeConection.SQLiteDataAdapterRW
                .SQL = "SELECT modelo, descricao, md5 FROM danfes ORDER BY lower(modelo) ASC"
                .AddColumn("Arquivo", 150, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Descrição", 150, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("MD5", 250, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .FillColumns(True)

                .Reload()
            End With

            ' The findings grid has no query; its rows come only from LancarOcorrencia and are
            ' cleared at the start of each homologation.
            With dgvOcorrencias
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .MultiSelect = False
                .ConnectionString = strMyDBString
                .TypeConnection = MivirexGridView.EnumTypeConection.NoData
                .SQL = ""
                .AddColumn("Ocorrência", 0, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .FillColumns(True)
            End With
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub tbDanfe_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbDanfe.ItemClicked
        Try
            ' Toolbar buttons are told apart by Tag; items with any other tag do nothing.
            Select Case e.ClickedItem.Tag
                Case "VAL"
                    ValidarDANFES()

                Case "HOM"
                    HomolgarDANFE()
            End Select
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Function ValidarDANFES() As Boolean
        Dim dt As DataTable
        Dim strModelo As String
        Dim strHash As String
        Dim strNome As String
        Dim strArquivo As String
        Dim i As Integer
        Dim clsMD5 As ClsCrypto

        Try
            clsMD5 = New ClsCrypto
            dt = mySQLite.QueryDataTable("SELECT modelo, md5 FROM danfes")
            strArquivo = strAppPath & "\danfes"

            ' Starts True and can only drop to False; with an empty table the loop is skipped and
            ' the result stays True.
            ValidarDANFES = True

            For i = 0 To dt.Rows.Count - 1
                strNome = dt.Rows(i).Item("modelo")
                strHash = dt.Rows(i).Item("md5")
                strModelo = strArquivo & "\" & strNome
                If System.IO.File.Exists(strModelo) Then
                    ' The stored hash is compared as an exact string, so it must be in the form
                    ' GetMD5HashFromFile returns, which is what DANFELiberado saves.
                    If clsMD5.GetMD5HashFromFile(strModelo) <> strHash Then
                        If MsgBox("O hash do arquivo [" & strNome & "] não confere, você alterou este aquivo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            MsgBox("Se não foi você quem alterou, terei que tirá-lo da lista, ok?", MsgBoxStyle.Exclamation)
                        Else
                            MsgBox("Não esqueça de homologá-lo antes de sair da tela, ok?", MsgBoxStyle.Exclamation)
                            ValidarDANFES = False
                        End If
                        ' Whatever the user answered, a mismatched entry is removed; the answer
                        ' only decides whether closing is blocked. Quotes in the name are doubled
                        ' so it can sit inside the SQL literal.
                        mySQLite.Execute("DELETE FROM danfes WHERE modelo='" & strNome.Replace("'", "''") & "'")
                        ' Clears the configured model only when it names this file, so a setting
                        ' pointing at another model is left alone.
                        mySQLite.Execute("UPDATE configuracoes SET valor='' WHERE nome='nfe.danfe.modelo' AND valor='" & strNome.Replace("'", "''") & "'")
                    End If
                Else
                    If MsgBox("O DANFE  [" & strNome & "] não está na pasta, você o apagou?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        MsgBox("Neste caso terei que apagá-lo também, ok?", MsgBoxStyle.Exclamation)
                    Else
                        MsgBox("Neste caso homologue-o novamente, ok?", MsgBoxStyle.Exclamation)
                        ValidarDANFES = False
                    End If
                    ' A missing file is removed from the list in both branches as well.
                    mySQLite.Execute("DELETE FROM danfes WHERE modelo='" & strNome.Replace("'", "''") & "'")
                    mySQLite.Execute("UPDATE configuracoes SET valor='' WHERE nome='nfe.danfe.modelo' AND valor='" & strNome.Replace("'", "''") & "'")
                End If
            Next
            ' Not reached when an exception is thrown, so the form keeps asking for validation on
            ' close.
            blnDANFESvalidados = True
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
            ValidarDANFES = False
        Finally
            ' Runs even after an exception so the grid shows any rows already deleted.
            dgvResult.Reload()
        End Try
    End Function

    Private Sub HomolgarDANFE()
        Dim strCampo As String
        Dim strTabela As String
        Dim i As Integer, j As Integer

        Try
            strCampo = ""
            ' An empty result means cancelled or not an existing file; then nothing else changes.
            strFilePath = AbrirArquivo()
            If strFilePath = "" Then Exit Sub

            ' Disabled before the checks so a previously approved file cannot be saved while a new
            ' one is examined; only DANFELiberado enables it again.
            cmdHomologar.Enabled = False
            With myCR
                .Load(strFilePath)

                dgvOcorrencias.Clear()

                'Validação dos campos do relatório
                For i = 0 To .Database.Tables.Count - 1
                    strTabela = .Database.Tables(i).Name
                    ' Each report field name is matched against any column of any dsDANFE table,
                    ' so the table it belongs to is not checked: a field xNome in report table
                    ' dtEmit passes if any dsDANFE table has a column xNome.
                    For j = 0 To .Database.Tables(strTabela).Fields.Count - 1
                        strCampo = .Database.Tables(strTabela).Fields(j).Name
                        If Not VerificaDataSet(strCampo) Then
                            LancarOcorrencia("Campo não encontrado: [" & strTabela & "." & strCampo & "]")
                        End If
                    Next
                Next

                'Validação se os objetos existem
                If Not BuscarObjectName("logotipo1") Then
                    ' These objects are looked up by exact name among the loaded report's objects,
                    ' so this must run before Close below.
                    LancarOcorrencia("Não encontrei o objeto chamado 'logotipo1' pertencente ao campo [dtImages.logotipo]")
                End If

                If Not BuscarObjectName("xNome1") Then
                    LancarOcorrencia("Não encontrei o objeto chamado 'xNome1' pertencente ao campo [dtEmit.xNome]")
                End If

                If Not BuscarObjectName("xEndereco1") Then
                    LancarOcorrencia("Não encontrei o objeto chamado 'xEndereco1' pertencente ao campo [dtEmit.xEndereco]")
                End If

                ' Releases the loaded report before the next Load reuses myCR; an exception above
                ' skips this call.
                .Close()
            End With

            ' A single finding blocks approval and the data panel stays disabled.
            If dgvOcorrencias.RowCount > 0 Then
                MsgBox("Não posso homologar seu DANFE sem a correção as ocorrências!", MsgBoxStyle.Exclamation)
            Else
                DANFELiberado()
            End If

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub DANFELiberado()
        Dim clsMD5 As ClsCrypto
        Try
            clsMD5 = New ClsCrypto
            cmdHomologar.Enabled = True
            ' Only the file name is stored. ValidarDANFES later looks for that name under
            ' strAppPath\danfes, so GravarDANFE copies a file chosen from another folder into it.
            txtModelo.Text = System.IO.Path.GetFileName(strFilePath)
            ' The hash is of the chosen source file; GravarDANFE copies that file unchanged, so
            ' the copy in danfes hashes the same when ValidarDANFES checks it.
            txtMD5.Text = clsMD5.GetMD5HashFromFile(strFilePath)
            gpbDados.Enabled = True
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Adds one finding to the findings grid.
    ''' </summary>
    Private Sub LancarOcorrencia(ByVal strOcorrencia As String)
        dgvOcorrencias.Rows.Add(strOcorrencia)
    End Sub

    ''' <summary>
    ''' Returns True on the first report object whose name equals the argument; if none does, the
    ''' function ends without assignment and returns the Boolean default False.
    ''' </summary>
    Private Function BuscarObjectName(ByVal strObjectname As String) As Boolean
        Dim i As Integer
        With myCR
            For i = 0 To .ReportDefinition.ReportObjects.Count - 1
                If .ReportDefinition.ReportObjects(i).Name = strObjectname Then
                    Return True
                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' Builds a new dsDANFE on each call and searches every column of every table; no match or an
    ''' exception leaves the default False, which the caller reports as a missing field.
    ''' </summary>
    Private Function VerificaDataSet(ByVal FieldName As String) As Boolean
        Dim rptDoc As System.Data.DataSet
        Dim j As Integer
        Dim i As Integer

        Try

            rptDoc = New dsDANFE

            For i = 0 To rptDoc.Tables.Count - 1
                For j = 0 To rptDoc.Tables(i).Columns.Count - 1
                    If rptDoc.Tables(i).Columns(j).ColumnName = FieldName Then
                        VerificaDataSet = True
                        Exit Function
                    End If
                Next
            Next

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Function

    ''' <summary>
    ''' Returns the trimmed path of an existing file the user chose, or an empty string on cancel,
    ''' on a path that does not exist, or on an exception.
    ''' </summary>
    Private Function AbrirArquivo() As String
        Dim objOpenDialog As OpenFileDialog
        Dim dlgResult As DialogResult

        Try
            objOpenDialog = New OpenFileDialog()
            AbrirArquivo = ""

            With objOpenDialog
                .Title = "Abrir arquivos do Crystal Reports"
                .FileName = ""
                .Filter = "todos os arquivos (*.rpt)|*.rpt"
                dlgResult = .ShowDialog()

                If .FileName.ToString().Trim() <> String.Empty AndAlso System.IO.File.Exists(.FileName.ToString().Trim()) Then
                    AbrirArquivo = .FileName.ToString().Trim()
                End If
            End With

            ' Cancel overrides any file name left in the dialog.
            If dlgResult = DialogResult.Cancel Then
                AbrirArquivo = ""
            End If
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
            AbrirArquivo = ""
        End Try
    End Function

#Region "Métodos e eventos que listam os DANFES homologados"
    ''' <summary>
    ''' Checks run in order and stop at the first failure: file chosen, description given,
    ''' description not used by any row, layout chosen.
    ''' </summary>
    Private Sub cmdHomologar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHomologar.Click
        If IsEmpty(txtModelo.Text) Then
            MsgBox("Nome do aquivo não foi selecionado!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf IsEmpty(txtDescricao.Text) Then
            MsgBox("Digite um nome para o DANFE!", MsgBoxStyle.Exclamation)
            txtDescricao.Select()
            Exit Sub
        ElseIf Not IsEmpty(mySQLite.ExecuteReturn("SELECT tipo FROM danfes WHERE descricao='" & txtDescricao.Text.Replace("'", "''").Trim & "'")) Then
            MsgBox("Já existe esta descrição para outro DANFE!", MsgBoxStyle.Exclamation)
            txtDescricao.Select()
            Exit Sub
        ElseIf TrataNull(Me.cmbTipo.Value, TypeCode.Int16, "") = 0 Then
            MsgBox("Selecione o leiaute do DANFE, retrato ou paisagem!", MsgBoxStyle.Exclamation)
            Me.cmbTipo.Select()
            Exit Sub
        End If

        GravarDANFE()
    End Sub

    Private Sub GravarDANFE()
        Try
            ' Only the file name is kept, so a same-named file from another folder overwrites the
            ' stored copy.
            Dim strDestino As String = strAppPath & "\danfes\" & txtModelo.Text
            ' Skips the copy when the chosen file already is the one in the danfes folder, since
            ' File.Copy throws when source and destination are the same file; full paths are
            ' compared ignoring case.
            If Not String.Equals(System.IO.Path.GetFullPath(strFilePath), System.IO.Path.GetFullPath(strDestino), StringComparison.OrdinalIgnoreCase) Then
                System.IO.Directory.CreateDirectory(strAppPath & "\danfes")
                System.IO.File.Copy(strFilePath, strDestino, True)
            End If
            ' If a row for this file name exists it is updated in place, otherwise a new row is
            ' added with the name set.
            mySQLite.Query("SELECT * FROM danfes WHERE modelo='" & txtModelo.Text.Replace("'", "''") & "'")
            If mySQLite.EOF Then
                mySQLite.AddNew()
                mySQLite.Item("modelo") = txtModelo.Text
            End If
            mySQLite.Item("md5") = txtMD5.Text
            mySQLite.Item("descricao") = txtDescricao.Text
            mySQLite.Item("tipo") = Me.cmbTipo.Value
            mySQLite.Update()

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            ' Runs on success or failure: the panel is locked and cleared and the list reloaded,
            ' so a second save needs a new homologation.
            gpbDados.Enabled = False
            cmdHomologar.Enabled = False
            dgvResult.Reload()
            LimpaForm(gpbDados)
        End Try
    End Sub

#End Region
End Class
