' Maintains the rows of the SQLite "variaveis" table through a grid and an edit group, both driven
' by a toolbar. Toolbar tags route to Inserir, Editar, Gravar, Excluir and Cancelar, and each of
' these calls ToolOrder with its own code to set the toolbar state. Cancelar is the shared reset:
' it clears the form, reloads the grid, disables the edit group and selects type "STR". Load, save
' and delete all end in Cancelar. A save is validated in Gravar, and GravarDados then inserts or
' updates by variable name through the shared mySQLite object.
Imports System.Data.SQLite
Public Class frmFerramentasVariaveis

    ''' <summary>
    ''' Evento acionado ao carregar tela.
    ''' </summary>
    Private Sub frmVariaveis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid must be configured before Cancelar runs, because Cancelar reloads it using the
        ' SQL and connection string set here.
        MontaGrid()
        Cancelar()
        With Me.cmbTipo
            .Clear()
            ' Each entry pairs a display text with a short code. The code is what is stored in the
            ' tipo column, what Buscar selects by, and what the type-change handler switches on.
            .Add("STRING", "STR", "")
            .Add("INTEIRO", "INT", "")
            .Add("DOUBLE PRECISION", "DBL", "")
            .Add("AUTO-INCREMENT", "AUT", "")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Monta gid
    ''' </summary>
    Private Sub MontaGrid()
        With Me.grdvVariaveis
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ConnectionString = strMyDBString
            .TypeConnection = MivirexGridView.EnumTypeConection.SQLiteDataAdapter
            ' Sorting on lower(nome_variavel) makes the order case-insensitive. The four AddColumn
            ' calls below match the four selected fields in order.
            .SQL = "SELECT nome_variavel, valor, descricao, tipo FROM variaveis ORDER BY lower(nome_variavel) ASC"

            Call .AddColumn("Nome", 150, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            Call .AddColumn("Valor", 100, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            Call .AddColumn("Descrição", 350, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            Call .AddColumn("Tipo", 70, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
        End With
    End Sub

    ''' <summary>
    ''' Grava variável
    ''' </summary>
    Private Sub GravarDados()
        Try
            With mySQLite
                ' Single quotes are doubled so a name such as O'X becomes 'O''X' and the SQL
                ' literal stays valid.
                .Query("SELECT * FROM variaveis WHERE nome_variavel='" & Replace(Me.txtNome.Text.ToString, "'", "''") & "'")

                ' EOF means no row has this name, so a new row is added and named. Otherwise the
                ' existing row is overwritten, which makes the name act as the key. The name is
                ' written only on insert, so an edit cannot rename a variable.
                If .EOF Then
                    Call .AddNew
                    .Item("nome_variavel") = Me.txtNome.Text
                End If

                .Item("valor") = Me.txtValor.Text
                .Item("descricao") = Me.txtDescricao.Text
                .Item("tipo") = Me.cmbTipo.Value
                .Item("mascara") = Me.txtMascara.Text

                Call Me.tbGridSimples.ToolOrder("GR")

                Call .Update
            End With
        Catch exp As Exception
            Call modFuncoes.SendError(exp.Message, exp.StackTrace, False)
        Finally
            ' The Finally block resets the form whether or not the save failed, so the typed input
            ' is discarded even after an error.
            Cancelar()
        End Try
    End Sub

    ''' <summary>
    ''' Evento acionado ao clicar na toolbar. Controla as opções disponíveis na tool.
    ''' </summary>
    Private Sub tbGridSimples_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbGridSimples.ItemClicked
        ' The clicked item's Tag is compared with two-letter codes. Any other tag does nothing.
        Select Case e.ClickedItem.Tag
            Case "CA"
                Call Cancelar()
            Case "IN"
                Call Inserir()
            Case "GR"
                Call Gravar()
            Case "ED"
                Call Editar()
            Case "EX"
                Call Excluir()
        End Select
    End Sub

    ''' <summary>
    ''' Inserir
    ''' </summary>
    Private Sub Inserir()
        Call Me.tbGridSimples.ToolOrder("IN")

        Me.gpbDados.Enabled = True
        Me.txtNome.Select()
    End Sub

    ''' <summary>
    ''' Grava
    ''' </summary>
    Private Sub Gravar()
        ' The fields are checked in order, and the first one that is blank after trimming gets a
        ' message and the focus, with nothing saved. The mask and the type are not checked.
        If Me.txtNome.Text.ToString.Trim = String.Empty Then
            MsgBox("Nome da variável inválido!", MsgBoxStyle.Exclamation)
            Me.txtNome.Select()
        ElseIf Me.txtValor.Text.ToString.Trim = String.Empty Then
            MsgBox("Valor da padrão inválido!", MsgBoxStyle.Exclamation)
            Me.txtValor.Select()
        ElseIf Me.txtDescricao.Text.ToString.Trim = String.Empty Then
            MsgBox("Descrição inválida", MsgBoxStyle.Exclamation)
            Me.txtDescricao.Select()
        Else
            GravarDados()
            Me.grdvVariaveis.Reload()
        End If
    End Sub

    ''' <summary>
    ''' Faz o cancelar
    ''' </summary>
    Private Sub Cancelar()
        Call LimpaForm(Me)
        Call Me.tbGridSimples.ToolOrder("CA")

        Me.grdvVariaveis.Reload()
        Me.gpbDados.Enabled = False
        ' Editar disables the name box to keep the key fixed, so it is re-enabled here for the
        ' next insert.
        Me.txtNome.Enabled = True

        Me.cmbTipo.Buscar = "STR"
    End Sub

    ''' <summary>
    ''' Método de edição
    ''' </summary>
    Private Sub Editar()
        Dim strValorNomeVarivel As String

        Try
            ' The name is taken from the selected grid row and then re-read from the database. If
            ' another action has already removed the row, the message below is shown instead.
            strValorNomeVarivel = Me.grdvVariaveis.CurrentRowCel("nome_variavel")

            With mySQLite
                .Query("SELECT * FROM variaveis WHERE nome_variavel='" & Replace(strValorNomeVarivel, "'", "''") & "'")

                If .EOF = False Then
                    Me.txtNome.Text = TrataNull(.Item("nome_variavel"), TypeCode.String, "")
                    Me.txtValor.Text = TrataNull(.Item("valor"), TypeCode.String, "")
                    Me.txtDescricao.Text = TrataNull(.Item("descricao"), TypeCode.String, "")
                    Me.txtMascara.Text = TrataNull(.Item("mascara"), TypeCode.String, "")
                    Me.cmbTipo.Buscar = TrataNull(.Item("tipo"), TypeCode.String, "")

                    With Me
                        Call .tbGridSimples.ToolOrder("ED")
                        .gpbDados.Enabled = True
                        .txtNome.Enabled = False
                        .txtValor.Select()
                    End With
                Else
                    MsgBox("Variável não consta na base de dados!", MsgBoxStyle.Exclamation)
                End If
            End With
        Catch exp As Exception
            Call modFuncoes.SendError(exp.Message, exp.StackTrace, False)
        End Try
    End Sub

    ''' <summary>
    ''' Exclui
    ''' </summary>
    Private Sub Excluir()
        ' Any answer other than No continues to the delete.
        If MsgBox("Deseja realmente excluir esta variável?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Try
            With mySQLite
                ' The row deleted is the one whose name is in txtNome, normally the one loaded by
                ' Editar, not the current grid selection.
                Call .Execute("DELETE FROM variaveis WHERE nome_variavel='" & Replace(Me.txtNome.Text, "'", "''") & "'")
            End With
        Catch exp As Exception
            Call modFuncoes.SendError(exp.Message, exp.StackTrace, False)
        Finally
            ' Cancelar sets the "CA" toolbar state, and the "EX" order that follows is applied
            ' after it.
            Call Cancelar()
            Call Me.tbGridSimples.ToolOrder("EX")
        End Try
    End Sub

    ''' <summary>
    ''' Evento ao mudar o tipo
    ''' </summary>
    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged
        With Me.cmbTipo
            ' INT and AUT take numeric input and DBL takes monetary input, and all three enable
            ' the mask field. Any other code, such as STR, allows free text and disables the mask.
            Select Case .Value
                Case "INT", "AUT"
                    Me.txtValor.TipoDados = MivirexTextBox.DataType.Numerico
                    Me.txtMascara.Enabled = True
                Case "DBL"
                    Me.txtValor.TipoDados = MivirexTextBox.DataType.Monetario
                    Me.txtMascara.Enabled = True
                Case Else
                    Me.txtValor.TipoDados = MivirexTextBox.DataType.AlfanumericoComSimbolos
                    Me.txtMascara.Enabled = False
            End Select
        End With
    End Sub
End Class
