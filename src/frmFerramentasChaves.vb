''' <summary>
''' Maintains key definitions stored in SQLite: one header row in chaves plus an ordered list of
''' elements in chaves_itens, each drawn from an item of the chosen template. The tbPadrao toolbar
''' drives the header through new, edit, save, cancel and delete. The tbDados toolbar edits elements
''' only inside the dgvChavesItens grid. Elements reach the database only when the whole key is
''' saved, by deleting and reinserting every row. intPKChave links these steps, and SomaDigitos
''' refreshes the digit count label after each change to the grid or the mod11 box.
''' </summary>
Public Class frmFerramentasChaves

    ''' <summary>
    ''' Id of the key being edited. It is 0 when no key is loaded or for a new unsaved key;
    ''' EditarDados sets it, GravarDados fills it after the first insert, and CancelarOperacao
    ''' resets it to 0.
    ''' </summary>
    Private intPKChave As Integer

    Private Sub frmFerramentasChaves_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        'Visualização padrão do Formulário: 

        'Monta a Grid
        MontaGrid()

        'Carrega cbo
        With cmbTemplate
            ' The combo's value is the id_template written on insert and used to look up template
            ' items in both Validating handlers.
            .Clear()

            .SQL = "SELECT template, id_template FROM templates ORDER BY template ASC"
            .Reload()
        End With

        'Cancela Operação
        CancelarOperacao()

    End Sub

    Private Sub MontaGrid()
        'Monta GridChaves...
        Try
            'GridChaves
            With dgvChaves
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .MultiSelect = False

                ' The keys grid uses the plain adapter and only lists rows; the items grid below
                ' uses the RW adapter so rows can be added and removed in memory.
                .ConnectionString = strMyDBString
                .TypeConnection = MivirexGridView.EnumTypeConection.SQLiteDataAdapter

                .SQL = "SELECT id_chave, nome_chave " & _
                    "FROM chaves " & _
                    "ORDER BY nome_chave"

                ' ID must stay the first column, because EditarDados reads the key id from
                ' Cells(0).
                .AddColumn("ID", 20, , DataGridViewContentAlignment.MiddleLeft, , True,
                           0, MivirexGridView.ColumnType.Texto,
                           MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Nome", 150, True, , , True, 0, MivirexGridView.ColumnType.Texto,
                           MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)

                .Reload()
            End With

            With dgvChavesItens
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .MultiSelect = False

                .ConnectionString = strMyDBString
                .TypeConnection = MivirexGridView.EnumTypeConection.SQLiteDataAdapterRW

                ' Empty SQL leaves the items grid blank until PuxarDados gives it a query for the
                ' loaded key.
                .SQL = ""

                ' The five columns follow the order ordem, id_template_item, nome, tipo, mascara,
                ' as in the SELECT of PuxarDados and the INSERT of GravarDados. LancarGrid,
                ' ItemEditarDados, GravarDados and SomaDigitos index them by position, so
                ' reordering them breaks all four.
                .AddColumn("#", 30, True, , , True, 0, MivirexGridView.ColumnType.Texto,
                                       MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("ID", 0, True, , , True, 0, MivirexGridView.ColumnType.Texto,
                                       MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Nome", 0, True, , , True, 0, MivirexGridView.ColumnType.Texto,
                                       MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Tipo", 60, True, , , True, 0, MivirexGridView.ColumnType.Texto,
                                       MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Mascara", 0, True, , , True, 0, MivirexGridView.ColumnType.Texto,
                                       MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .FillColumns(True)
            End With

        Catch ex As Exception
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)
        End Try
    End Sub

    Private Sub tbPadrao_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles tbPadrao.ItemClicked
        Try
            ' Dispatch is by the clicked item's Tag, so "ED" and "AL" both edit and "CR" and "CA"
            ' both cancel; any other tag does nothing.
            Select Case e.ClickedItem.Tag
                Case "IN"
                    Novoregistro()

                Case "ED", "AL"
                    EditarDados()

                Case "GR"
                    GravarRegistro()

                Case "CR", "CA"
                    CancelarOperacao()

                Case "EX"
                    ApagarDados()

            End Select
        Catch ex As Exception
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)
        End Try
    End Sub

    Private Sub Novoregistro()
        'Iniciando um novo registro
        tbPadrao.ToolOrder("IN")

        'Habilita a edição
        pnlItem.Enabled = True
        ' The template combo stays enabled here, so a new key can still pick its template.
        txtNomeChave.Select()

    End Sub

    Private Sub EditarDados()
        'Método para editar Dados
        Try
            ' If no row is selected, CurrentRow is Nothing and the access throws; the exception
            ' goes to SendError and nothing is loaded. Only an id above 0 leads to PuxarDados.
            intPKChave = TrataNull(dgvChaves.CurrentRow.Cells(0).Value, TypeCode.Int64)

            If intPKChave > 0 Then
                'Puxando informações da tabela...
                PuxarDados()
            End If

        Catch ex As Exception
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)
        End Try

    End Sub

    Private Sub PuxarDados()
        Try
            Dim strSQL As String = _
            "SELECT nome_chave, id_template, obs, mod11, nome_elemento_dv " & _
            "FROM chaves WHERE id_chave=" & intPKChave & ""
            ' Only the first matching row is read; if none matches, the form stays disabled.
            mySQLite.Query(strSQL)

            If Not mySQLite.EOF Then
                txtNomeChave.Text = TrataNull(mySQLite("nome_chave"), TypeCode.String)
                cmbTemplate.Buscar = TrataNull(mySQLite("id_template"), TypeCode.Int32)
                txtObs.Text = TrataNull(mySQLite("obs"), TypeCode.String)
                ' mod11 is stored as the text "S" or "N", and only "S" checks the box.
                chkMod11.Checked = IIf(TrataNull(mySQLite("mod11"), TypeCode.String) = "S", True, False)
                txtNomeElementoDV.Text = TrataNull(mySQLite("nome_elemento_dv"), TypeCode.String)


                ' Elements load in ordem order, which is also the order they were inserted on
                ' save.
                dgvChavesItens.SQL = "SELECT ordem, id_template_item, nome, tipo, mascara " & _
                    "FROM chaves_itens WHERE id_chave = " & intPKChave & " " & _
                    "ORDER BY ordem ASC"
                dgvChavesItens.Reload()

                ' Recomputes the digit label for the loaded elements.
                SomaDigitos()

                'Habilitando Edição...
                tbPadrao.ToolOrder("ED")
                pnlItem.Enabled = True
                ' The template is locked while an existing key is edited, so new elements come
                ' from the same template as the saved ones; CancelarOperacao unlocks it.
                cmbTemplate.Enabled = False
                txtNomeChave.Select()
            End If

        Catch ex As Exception
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' GravarDados clears the form and resets the id only after a successful save, so a failed
    ''' save keeps them for another attempt.
    ''' </summary>
    Private Sub GravarRegistro()
        'Validações de formulário!
        If IsEmpty(txtNomeChave.Text) Then
            ' An empty name stops the save before anything is written.
            MsgBox("Preencha o nome da chave!", vbExclamation)
            txtNomeChave.Select()
            Exit Sub
        End If

        'Gravando dados
        GravarDados()

    End Sub

    Private Sub GravarDados()
        Dim i As Int16
        Dim strSQL As String

        Try
            ' When no row matches the current id (as with id 0 for a new key), AddNew below starts
            ' a row; otherwise the existing row is updated.
            strSQL = "SELECT * FROM chaves WHERE id_chave=" & intPKChave & ""
            mySQLite.Query(strSQL)

            'Inicia uma nova chave
            If mySQLite.EOF Then
                mySQLite.AddNew()

                ' id_template is written only on insert, so editing a key never changes its
                ' template.
                mySQLite("id_template") = TrataNull(cmbTemplate.Value, TypeCode.Int32)
            End If

            'Atualiza dados
            mySQLite("nome_chave") = TrataNull(txtNomeChave.Text, TypeCode.String)
            mySQLite("obs") = TrataNull(txtObs.Text, TypeCode.String)
            mySQLite("mod11") = IIf(chkMod11.Checked, "S", "N")
            mySQLite("nome_elemento_dv") = TrataNull(txtNomeElementoDV.Text, TypeCode.String)

            mySQLite.Update()

            If intPKChave = 0 Then
                ' The new key's id is read as MAX(id_chave) right after the insert, which relies
                ' on that row holding the largest id.
                intPKChave = mySQLite.ExecuteReturn("SELECT MAX(id_chave) FROM chaves")
            End If

            ' All stored elements of the key are deleted and then rewritten from the grid. Rows
            ' removed, edited or reordered in the grid are therefore reflected without matching
            ' them one by one.
            With dgvChavesItens
                'Apaga registros para regravar(evitando erro de chave primária)
                mySQLite.Execute("DELETE FROM chaves_itens WHERE id_chave=" & intPKChave & "")

                'Varre e grava Grid
                For i = 0 To .Rows.Count - 1
                    ' Each grid row becomes one INSERT in column order, with single quotes doubled
                    ' inside the text, e.g. O'NEIL is sent as 'O''NEIL'. ordem is also sent as
                    ' quoted text.
                    strSQL = "INSERT INTO chaves_itens(id_chave, ordem, id_template_item, nome, tipo, mascara) VALUES(" & _
                    intPKChave & ", '" & .Item(i, 0).Replace("'", "''") & "','" & _
                       .Item(i, 1).Replace("'", "''") & "','" & _
                       .Item(i, 2).Replace("'", "''") & "','" & _
                       .Item(i, 3).Replace("'", "''") & "','" & _
                       .Item(i, 4).Replace("'", "''") & "')"
                    'Executando INSERT
                    mySQLite.Execute(strSQL)
                Next
            End With

            'Cancelando operação e limpando
            CancelarOperacao()

        Catch ex As Exception
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Runs on load, after a save or delete, and on cancel. It is the single point that clears both
    ''' panels, resets intPKChave and refreshes the keys list.
    ''' </summary>
    Private Sub CancelarOperacao()
        'Cancela qualquer alteração e volta para o estado normal
        'Cancela item
        ItemCancelarOperacao()

        'Limpando formulário
        LimpaForm(pnlItem)

        'Limpando itens
        dgvChavesItens.Clear()

        'Layout para não editável
        tbPadrao.ToolOrder("CA")
        ' The header panel stays disabled until a new or edit command enables it.
        pnlItem.Enabled = False
        cmbTemplate.Enabled = True

        'Limpando ID operação
        intPKChave = 0

        ' Reloading the keys grid makes a newly saved or deleted key show up right away.
        dgvChaves.Reload()

    End Sub

    Private Sub ApagarDados()
        Dim strSQL As String

        Try
            ' Only a Yes answer deletes; elements go before the key row they reference. Either
            ' answer then resets the form through CancelarOperacao.
            If MsgBox("Apagar este lançamento?", vbQuestion Or vbYesNo) = vbYes Then
                strSQL = "DELETE FROM chaves_itens WHERE id_chave=" & intPKChave & ""
                mySQLite.Execute(strSQL)

                strSQL = "DELETE FROM chaves WHERE id_chave=" & intPKChave & ""
                mySQLite.Execute(strSQL)
            End If

            CancelarOperacao()

        Catch ex As Exception
            ' A match on this error number gives a message about the record being in use; any
            ' other error shows its own description, and both are also sent to SendError.
            Select Case Err.Number
                Case -2147467259 'Violação de constraint pode ser FK ou PK contate o DBA
                    MsgBox("Este registro não pode ser excluído, pois está lançando em outra tela!", vbExclamation)

                Case Else
                    MsgBox(Err.Description, vbExclamation)

            End Select
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)

        Finally

        End Try
    End Sub


    Private Sub txtNomeChave_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtNomeChave.TextChanged
        ' Shows the placeholder form of the key name, e.g. the name CEP gives {?CEP?}.
        lblFuncao.Text = "{?" & txtNomeChave.Text & "?}"

    End Sub

    Private Sub tbDados_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
        Handles tbDados.ItemClicked
        Try
            ' Same tag scheme as tbPadrao, but these actions only touch the element fields and the
            ' items grid.
            Select Case e.ClickedItem.Tag
                Case "IN"
                    ItemNovoRegistro()

                Case "AL", "ED"
                    ItemEditarDados()

                Case "GR"
                    ItemGravarRegistro()

                Case "CR", "CA"
                    ItemCancelarOperacao()

                Case "EX"
                    ItemApagarDados()

            End Select
        Catch ex As Exception
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)
        End Try

    End Sub

    Private Sub ItemNovoRegistro()
        'Iniciando um novo registro

        'Habilita a edição
        gpbElementos.Enabled = True
        ' gpbElementos is enabled here and disabled again by save or cancel of the element.
        tbDados.ToolOrder("IN")
        txtOrdem.Select()

    End Sub

    Private Sub ItemEditarDados()
        'Enviando para o formulário individual.
        With dgvChavesItens
            ' Copies the current grid row into the edit fields by column index, with ordem
            ' formatted through txtOrdem's mask. If no row is current, the access throws and the
            ' tbDados handler reports it.
            txtOrdem.Text = TrataNull(.Item(.CurrentRow.Index(), 0), TypeCode.Int16, txtOrdem.Mascara)
            txtID.Text = TrataNull(.Item(.CurrentRow.Index(), 1), TypeCode.String)
            txtNome.Text = TrataNull(.Item(.CurrentRow.Index(), 2), TypeCode.String)
            txtTipo.Text = TrataNull(.Item(.CurrentRow.Index(), 3), TypeCode.String)
            txtMascara.Text = TrataNull(.Item(.CurrentRow.Index(), 4), TypeCode.String)

            'Habilitando Edição...
            tbDados.ToolOrder("ED")
            gpbElementos.Enabled = True
        End With
    End Sub

    Private Sub ItemGravarRegistro()
        'Gravando dados
        If IsEmpty(txtNome.Text) Then
            ' An element without a name is not placed in the grid, and the fields are kept for
            ' correction.
            MsgBox("Elemento do template não foi preechido!", vbExclamation)
            Exit Sub
        End If
        ' Puts the element in the grid, then clears and closes the element fields.
        LancarGrid()

        'Cancelando operação e limpando
        tbDados.ToolOrder("CA")
        gpbElementos.Enabled = False
        LimpaForm(gpbElementos)

    End Sub

    ''' <summary>
    ''' Puts the item being edited into the items grid: over the row of the same order, or as a
    ''' new row.
    ''' </summary>
    Private Sub LancarGrid()
        ' Values are in grid column order, so the array can be passed directly to SetValues or
        ' Rows.Add.
        Dim objValores() As Object = {txtOrdem.Text, txtID.Text, txtNome.Text, txtTipo.Text, txtMascara.Text}
        With dgvChavesItens
            For i As Integer = 0 To .RowCount - 1
                ' Ordem works as the element's key within the grid: the first row whose ordem text
                ' equals the typed one is overwritten. The comparison is textual, so "1" and "01"
                ' count as different rows.
                If TrataNull(.Item(i, 0), TypeCode.String) = txtOrdem.Text Then
                    .Rows(i).SetValues(objValores)
                    SomaDigitos()
                    Exit Sub
                End If
            Next
            ' No row had this ordem, so the element is appended at the end; display order follows
            ' insertion until the key is reloaded.
            .Rows.Add(objValores)
        End With
        SomaDigitos()
    End Sub

    Private Sub ItemCancelarOperacao()
        LimpaForm(gpbElementos)
        gpbElementos.Enabled = False
        tbDados.ToolOrder("CA")
    End Sub

    Private Sub ItemApagarDados()
        'Remove imemdiatamente da grid. 
        With dgvChavesItens
            ' A negative index means no row to remove.
            If .CurrentRow.Index() < 0 Then
                Exit Sub
            End If
            If MsgBox("Deseja realmente apagar este item?", vbYesNo Or vbQuestion) = vbYes Then
                ' Removal only changes the grid; the database is changed when the key is saved.
                .Rows.Remove(.CurrentRow)
                SomaDigitos()
                ItemCancelarOperacao()
            End If
        End With
    End Sub

    Private Sub txtID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
     Handles txtID.Validating
        Dim intTam As Int16
        Dim strSQL, strTipo As String
        Dim strTamanho() As String
        Dim i As Int16

        Try
            ' An empty id leaves the other element fields as they are.
            If IsEmpty(txtID.Text) Then Exit Sub

            txtID.Text = txtID.Text.ToString.Trim

            strTipo = ""

            ' Looks up the typed id among the items of the selected template, with quotes in the
            ' id doubled.
            strSQL = "SELECT nome, tipo, tam " & _
            "FROM templates_itens " & _
            "WHERE id_template= " & cmbTemplate.Value & " " & _
            "AND id='" & txtID.Text.Replace("'", "''") & "' "
            mySQLite.Query(strSQL)

            If Not mySQLite.EOF Then
                txtNome.Text = TrataNull(mySQLite("nome"), TypeCode.String)
                txtTipo.Text = TrataNull(mySQLite("tipo"), TypeCode.String)
                'Carrega máscara conforme tamanho
                Select Case Trim(TrataNull(mySQLite("tam"), TypeCode.String))
                    Case "-", "", "0" 'Sem máscara
                    Case Else
                        ' Only type "N" gets a generated mask; other types keep whatever
                        ' txtMascara already holds.
                        Select Case TrataNull(mySQLite("tipo"), TypeCode.String)
                            Case "N"
                                ' tam may hold parts joined by "-", and the loop keeps only the
                                ' last part. For example, "10-2" gives intTam 2 and mask "00",
                                ' while "8" gives "00000000". A non-numeric part makes CInt throw,
                                ' which is sent to SendError.
                                strTamanho = Split(TrataNull(mySQLite("tam"), TypeCode.String), "-")
                                For i = 0 To strTamanho.Length - 1
                                    intTam = CInt(strTamanho(i))
                                Next
                                txtMascara.Text = StrDup(intTam, "0")
                        End Select
                End Select
            End If
        Catch ex As Exception
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)
        Finally

        End Try
    End Sub

    Private Sub chkMod11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles chkMod11.CheckedChanged

        ' Unchecking mod11 also clears the check-digit element name, so no stale name is saved
        ' with mod11 "N".
        If chkMod11.Checked = False Then
            txtNomeElementoDV.Enabled = False
            txtNomeElementoDV.Text = String.Empty
        Else
            txtNomeElementoDV.Enabled = True
        End If

        ' The check digit adds one digit, so the count is refreshed.
        SomaDigitos()
    End Sub

    Private Sub txtNomeElementoDV_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles txtNomeElementoDV.Validating
        Dim strSQL As String

        Try
            If IsEmpty(txtNomeElementoDV.Text) Then Exit Sub

            txtNomeElementoDV.Text = txtNomeElementoDV.Text.ToString.Trim

            strSQL = "SELECT nome, tipo " & _
            "FROM templates_itens " & _
            "WHERE id_template= " & cmbTemplate.Value & " " & _
            "AND nome='" & txtNomeElementoDV.Text.Replace("'", "''") & "' "
            mySQLite.Query(strSQL)

            ' Cancelling the validation keeps focus in the field until the name matches an element
            ' of the selected template.
            If mySQLite.EOF Then
                'Cancelar
                MsgBox("Elemento não encontrado no template, verifique a grafia!", vbExclamation)
                e.Cancel = True
            End If

        Catch ex As Exception
            'Enviando erro para o desenvolvedor
            SendError(ex.Message, ex.StackTrace, False)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Digit count of the key is the total length of all element masks (column 4) plus one when
    ''' mod11 is on. For example, masks "00000000" and "0000" with mod11 give 8+4+1=13 and the label
    ''' "13 Dígitos". Format "00" pads small counts, so 5 shows as "05".
    ''' </summary>
    Private Sub SomaDigitos()
        'Soma dígitos e fim!
        Dim intLen As Int16
        Dim i As Int16

        With dgvChavesItens

            For i = 0 To .RowCount - 1
                intLen += Len(.Item(i, 4))
            Next

            lblDigitos.Text = Format((intLen + IIf(chkMod11.Checked, 1, 0)), "00") & " Dígitos"
        End With

    End Sub

End Class
