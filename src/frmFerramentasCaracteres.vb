''' <summary>
''' Maintains the replacer table of character substitutions through a grid of saved pairs and an
''' edit group driven by toolbar buttons. Toolbar tags route to the new, edit, save, cancel and
''' delete handlers. Editing takes the key from the selected grid row, loads that row into the text
''' boxes and locks the source character. Saving inserts or updates by source character, and the
''' initial load, each save and each completed delete end in CancelarOperacao, which clears the edit
''' group and reloads the grid. strPKChave carries the edited row's key from EditarDados to
''' PuxarDados and ApagarDados.
''' </summary>
Public Class frmFerramentasCaracteres
    ''' <summary>
    ''' Source character of the row loaded for editing; an empty value means none, and ApagarDados
    ''' deletes by whatever key it holds.
    ''' </summary>
    Dim strPKChave As String = ""

    Private Sub frmFerramentasReplacer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MontaGrid()
        ' CancelarOperacao runs after MontaGrid because it reloads the grid whose SQL and columns
        ' were just set.
        CancelarOperacao()
    End Sub

    Private Sub MontaGrid()
        Try
            With Me.dgvResult
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .MultiSelect = False
                .ConnectionString = strMyDBString
                .TypeConnection = MivirexGridView.EnumTypeConection.SQLiteDataAdapter
                ' Column 0 holds char_orig, which EditarDados, ConvToHTML and the duplicate check
                ' read as the key.
                .SQL = "SELECT char_orig, char_dest FROM replacer ORDER BY char_orig ASC"
                .AddColumn("Carac.", 0, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
                .AddColumn("Substituto", 150, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            End With
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub tbPadrao_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbPadrao.ItemClicked
        Try
            ' Tags not listed are ignored; "ED" and "AL" both edit, and "CR" and "CA" both cancel.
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
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub Novoregistro()
        Me.tbPadrao.ToolOrder("IN")
        Me.gpbItem.Enabled = True

        Me.txtCharOrig.Select()
    End Sub

    Private Sub EditarDados()
        Try
            ' The key comes from the first cell of the selected row; an empty value leaves the
            ' form untouched.
            strPKChave = TrataNull(Me.dgvResult.CurrentRow.Cells(0).Value, TypeCode.String, "")
            If Not IsEmpty(strPKChave) Then
                PuxarDados()
            End If
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub PuxarDados()
        Try
            ' Single quotes are doubled so the key stays inside the SQL string literal, e.g. a key
            ' ' is sent as ''''.
            mySQLite.Query("SELECT char_orig, char_dest FROM replacer WHERE char_orig='" & Replace(strPKChave, "'", "''") & "'")
            If Not mySQLite.EOF Then
                Me.txtCharOrig.Text = TrataNull(mySQLite("char_orig"), TypeCode.String, "")
                Me.txtCharDest.Text = TrataNull(mySQLite("char_dest"), TypeCode.String, "")

                Me.tbPadrao.ToolOrder("ED")
                Me.gpbItem.Enabled = True

                ' The source character is the key, so it is locked while editing; CancelarOperacao
                ' enables it again.
                Me.txtCharOrig.Enabled = False

                Me.txtCharDest.Select()
            End If
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub GravarRegistro()
        ' With no source character the form stays in edit mode for correction, with nothing saved
        ' or cleared.
        If IsEmpty(txtCharOrig.Text) Then
            MsgBox("Preencha o caractere a ser trocado!", MsgBoxStyle.Exclamation, )
            Me.txtCharOrig.Select()
            Exit Sub
        End If

        GravarDados()
        ' GravarDados catches its own errors, so the form is reset and the grid reloaded even when
        ' the write fails.
        CancelarOperacao()
    End Sub

    Private Sub GravarDados()
        Try
            ' The existence check on the source character chooses between INSERT and UPDATE, so a
            ' save is an upsert keyed on char_orig.
            mySQLite.Query("SELECT * FROM replacer WHERE char_orig='" & Replace(TrataNull(txtCharOrig.Text, TypeCode.String, ""), "'", "''") & "'")
            If mySQLite.EOF Then
                ' New rows store the substitute text as typed.
                mySQLite.Execute("INSERT INTO replacer(char_orig, char_dest) VALUES('" & Replace(TrataNull(txtCharOrig.Text, TypeCode.String, ""), "'", "''") & "','" & Replace(TrataNull(txtCharDest.Text, TypeCode.String, ""), "'", "''") & "')")
            Else
                ' Updates store the substitute after ConvToHTML, so its other characters are
                ' swapped using the pairs currently in the grid.
                mySQLite.Execute("UPDATE replacer SET char_dest='" & Replace(ConvToHTML(Me.txtCharDest.Text), "'", "''") & "' " & _
                                 "WHERE char_orig='" & Replace(TrataNull(txtCharOrig.Text, TypeCode.String, ""), "'", "''") & "'")
            End If
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub
    'converte os caracteres especiais da variável strEntrada para as substituições cadastradas
    Private Function ConvToHTML(ByVal strEntrada As String) As String
        Dim c As String 'caractere a ser convertido
        Dim s As String 'string de ENTRADA
        Dim sSubst As String = "" 'string de sub Saída

        s = strEntrada

        ' Mid is 1-based, hence the loop runs from 1 to Length; an empty input skips the loop and
        ' returns "".
        For x As Integer = 1 To s.Length
            c = Mid(s, x, 1)
            ' Letters, digits and spaces pass through; e.g. with a grid pair "&" to "E", input
            ' "A&b" yields "AEb".
            If c Like "[a-zA-Z0-9 ]" Then 'Mantem a letra ou número na sua representação
                sSubst = sSubst & c
            Else 'Qualquer outro cract. a ser convertido
                'busca a substituição do caract c na tabela de ferramentas (que já deve estar gravada na grid acima (dgvResult)
                'ajusta a saida para a substituição feita, caso não encontre, mantem o caractere de origem
                Dim Subs As String = c
                ' The first matching grid entry wins; if none matches, Subs keeps c.
                For i As Integer = 0 To Me.dgvResult.RowCount - 1
                    If Me.dgvResult.Item(i, 0) = c Then
                        Subs = Me.dgvResult.Item(i, 1)
                        Exit For
                    End If
                Next
                sSubst = sSubst & Subs
            End If
        Next

        Return sSubst 'retorno da funçao, string já convertida
    End Function

    Private Sub CancelarOperacao()
        ' Returns the form to browse state.
        Call LimpaForm(Me.gpbItem)
        Me.tbPadrao.ToolOrder("CA")
        Me.gpbItem.Enabled = False
        Me.txtCharOrig.Enabled = True
        strPKChave = ""
        ' Reload makes the grid show the last insert, update or delete.
        Me.dgvResult.Reload()
    End Sub

    Private Sub ApagarDados()
        Try
            ' The row is deleted only on Yes; either way the form is reset afterwards.
            If MsgBox("Apagar este lançamento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                mySQLite.Execute("DELETE FROM replacer WHERE char_orig='" & Replace(strPKChave, "'", "''") & "'")
            End If

            CancelarOperacao()
        Catch ex As Exception
            ' One specific error number gets the "in use on another screen" message, any other
            ' shows its description, and both go to SendError.
            Select Case Err.Number
                Case -2147467259
                    MsgBox("Este registro não pode ser excluído, pois está lançando em outra tela!", MsgBoxStyle.Exclamation, )
                Case Else
                    MsgBox(Err.Description, MsgBoxStyle.Exclamation, )
            End Select

            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub txtCharOrig_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCharOrig.Validating
        With dgvResult
            For i As Integer = 0 To .RowCount - 1
                ' The typed source is trimmed before comparing with the grid keys; setting Cancel
                ' keeps focus in the box until the value changes.
                If .Item(i, 0) = Me.txtCharOrig.Text.Trim Then
                    MsgBox("Este caractere já está cadastrado!", MsgBoxStyle.Exclamation, )
                    e.Cancel = True
                    Exit For
                End If
            Next
        End With
    End Sub
End Class
