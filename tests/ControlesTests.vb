Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Globalization
Imports RePro

''' <summary>
''' MivirexSourceGrid and the masked grid column, each hosted by a form as a screen of the program
''' would host it (no form of the program holds them).
''' </summary>
Public Class ControlesTests

    ''' <summary>
    ''' Plain ODBC string to the same local database, used by the grid and by Cliente and
    ''' ClienteValor alike.
    ''' </summary>
    Private Const CONEXAO As String = "Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=repro;Uid=repro;Pwd=repro"

    ''' <summary>
    ''' A form holding a grid with one fixed row; the user confirms each row deletion.
    ''' </summary>
    Private Function Hospedar() As MivirexSourceGrid
        Dim frm As New Form With {.Size = New Size(640, 400)}
        Dim grade As New MivirexSourceGrid With {.Dock = DockStyle.Fill, .Name = "grdItens", .ConnectionString = CONEXAO}
        AddHandler grade.UserDeletingRow, Sub(s, e)
                                              ' Any answer other than No lets the deletion go on.
                                              ' No throws OperationCanceledException out of the
                                              ' handler.
                                              If MsgBox("Excluir a linha " & e.RowIndex & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Throw New OperationCanceledException
                                          End Sub
        frm.Controls.Add(grade)
        frm.Show()
        Ativar(frm)
        ' The fixed row at index 0 is the header, so the data rows in the tests below start at
        ' index 1.
        grade.AddFixedRow()
        Return grade
    End Function

    ''' <summary>
    ''' A mouse event of the grid on the cell, as the user's pointer gives it.
    ''' </summary>
    Private Sub Mouse(ByVal grade As MivirexSourceGrid, ByVal linha As Integer, ByVal coluna As Integer, ParamArray eventos() As String)
        ' Reads the cell's rectangle through Privado, then raises each event 3 pixels inside its
        ' top-left corner so the hit lands on that cell.
        Dim rect As Rectangle = Privado(grade, "CellRect", New SourceGrid.Position(linha, coluna))
        For Each evento In eventos
            ' The click count is 2 only for OnMouseDoubleClick. For example, OnMouseDown,
            ' OnMouseClick, OnMouseDoubleClick are sent with counts 1, 1, 2.
            Privado(grade, evento, New MouseEventArgs(MouseButtons.Left, If(evento = "OnMouseDoubleClick", 2, 1), rect.X + 3, rect.Y + 3, 0))
        Next
    End Sub

    Private Sub Menu(ByVal grade As MivirexSourceGrid, ByVal ParamArray caminho() As String)
        grade.ContextMenuStrip.Show(grade, New Point(5, 5))
        Dim itens As ToolStripItemCollection = grade.ContextMenuStrip.Items
        Dim item As ToolStripMenuItem = Nothing
        ' Walks the context menu by item text, one level per name, for example Exportar then its
        ' Excel submenu item. First throws if a name is not found at that level.
        For Each nome In caminho
            item = itens.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = nome)
            itens = item.DropDownItems
        Next
        ' The failure message names the path, for example "Exportar > Excel", when the item is
        ' disabled.
        Assert.True(item.Enabled, String.Join(" > ", caminho))
        grade.ContextMenuStrip.Close()
        item.PerformClick()
    End Sub

    <Fact>
    Public Sub SourceGrid_carrega_do_banco_calcula_a_formula_e_grava_a_linha_alterada()
        Dim cultura = CultureInfo.CurrentCulture
        ' Under pt-BR, decimals show with a comma, so 0.50 appears as 0,50. The Finally block
        ' restores the caller's culture for other tests.
        CultureInfo.CurrentCulture = New CultureInfo("pt-BR")
        Try
            Cliente(CONEXAO, "DROP TABLE IF EXISTS itens_grade; CREATE TABLE itens_grade(id int PRIMARY KEY, descricao varchar(40), qtde int, preco numeric(10,2), total numeric(10,2));" &
                    "INSERT INTO itens_grade VALUES(1, 'Parafuso', 10, 0.50, 5.00), (2, 'Porca', 4, 0.25, 1.00)")
            Dim grade = Hospedar()
            ' The order of AddHeaderCol fixes the column indexes 0 to 4. AddFormula and the [n]
            ' placeholders of SQLUpdate use these indexes.
            grade.AddHeaderCol("Id", ColAlignment:=MivirexSourceGrid.CellAlignment.Right, CellType:=TypeCode.Int32)
            grade.AddHeaderCol("Descrição", CellType:=TypeCode.String, CellReadOnly:=False)
            grade.AddHeaderCol("Qtde", ColAlignment:=MivirexSourceGrid.CellAlignment.Right, CellType:=TypeCode.Int32, CellReadOnly:=False)
            grade.AddHeaderCol("Preço", ColAlignment:=MivirexSourceGrid.CellAlignment.Right, CellType:=TypeCode.Decimal, CellFormat:="0.00")
            grade.AddHeaderCol("Total", ColAlignment:=MivirexSourceGrid.CellAlignment.Middle, CellType:=TypeCode.Decimal, CellFormat:="0.00")
            ' Column 4 is column 2 times column 3. For Parafuso, 10 × 0,50 gives 5,00, and after
            ' the edit below, 6 × 0,50 gives 3,00.
            grade.AddFormula(4, "[2]*[3]")
            grade.SQL = "SELECT id, descricao, qtde, preco, total FROM itens_grade ORDER BY id"
            ' Each [n] takes the value of column n of the row being written: [0] is id, [4] the
            ' computed total. [1] goes inside quotes exactly as typed.
            grade.SQLUpdate = "UPDATE itens_grade SET descricao='[1]', qtde=[2], total=[4] WHERE id=[0]"
            grade.ReloadDatabase()

            ' Three rows: the fixed header row plus the two table rows.
            Assert.Equal(3, grade.RowsCount)
            Assert.Equal("Descrição", grade(0, 1))
            Assert.Equal("Porca", grade(2, 1))
            Assert.Equal("0,50", grade(1, 3))
            Assert.Equal(DevAge.Drawing.ContentAlignment.MiddleRight, grade.Item(1, 3).View.TextAlignment)
            ' Right is expected as MiddleRight and Middle as MiddleCenter.
            Assert.Equal(DevAge.Drawing.ContentAlignment.MiddleCenter, grade.Item(1, 4).View.TextAlignment)

            ' Exportar > Excel saves the rows as shown to the workbook the user names
            Dim planilha = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".xlsx")
            FecharDialogos(Sub() Menu(grade, "Exportar", "Excel"), planilha)
            ' MiniExcel.Query without header mode returns the header line as the first row. The
            ' values come back as the grid showed them, for example 0,50.
            Assert.Equal({"Id|Descrição|Qtde|Preço|Total", "1|Parafuso|10|0,50|5,00", "2|Porca|4|0,25|1,00"},
                         MiniExcelLibs.MiniExcel.Query(planilha).Cast(Of IDictionary(Of String, Object)).Select(Function(l) String.Join("|", l.Values)))

            ' a read-only column opens no editor; Qtde does, and its new value recalculates Total
            Mouse(grade, 1, 3, "OnMouseDown", "OnMouseClick", "OnMouseDoubleClick")
            Assert.Empty(grade.Controls.OfType(Of TextBox))
            Mouse(grade, 1, 2, "OnMouseDown", "OnMouseClick", "OnMouseDoubleClick")
            ' Single also checks that exactly one editor control exists at this point.
            Dim editor = grade.Controls.OfType(Of TextBox).Single
            Assert.Equal("10", editor.Text)
            editor.Text = "6"
            ' Enter is raised through OnKeyDown to commit the edit. Total recalculates to 3,00
            ' while the database still holds 10, because the row is written only when it is left.
            Privado(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("3,00", grade(1, 4))
            Assert.Equal("10", ClienteValor(CONEXAO, "SELECT qtde FROM itens_grade WHERE id=1"))
            Mouse(grade, 1, 1, "OnMouseDown", "OnMouseClick", "OnMouseDoubleClick")
            ' An editor TextBox from the earlier edit may remain hidden among the controls, so the
            ' visible one is taken.
            editor = grade.Controls.OfType(Of TextBox).Single(Function(t) t.Visible)
            editor.Text = "Parafuso 3,5 mm"
            Privado(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))

            ' leaving the row writes it back, the text as typed
            Mouse(grade, 2, 1, "OnMouseDown", "OnMouseClick")
            ' The database text shows the total as 3.00 with a point, because PostgreSQL's
            ' numeric-to-text cast does not follow the .NET culture. The description keeps its
            ' comma as typed.
            Assert.Equal("6|3.00|Parafuso 3,5 mm", ClienteValor(CONEXAO, "SELECT qtde || '|' || total || '|' || descricao FROM itens_grade WHERE id=1"))
            grade.FindForm.Close()
        Finally
            CultureInfo.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub SourceGrid_recusa_colunas_a_mais_e_mantem_a_linha_quando_a_gravacao_falha()
        ' The table has two columns while the grid has one header, which triggers the column-count
        ' check.
        Cliente(CONEXAO, "DROP TABLE IF EXISTS itens_grade; CREATE TABLE itens_grade(id int PRIMARY KEY, qtde int); INSERT INTO itens_grade VALUES(1, 10), (2, 4)")
        Dim grade = Hospedar()
        grade.AddHeaderCol("Id", CellType:=TypeCode.Int32)
        grade.SQL = "SELECT id, qtde FROM itens_grade ORDER BY id"
        ' ThrowsAny accepts any exception type, so only the message text is pinned.
        Assert.Equal("Você está retornando mais colunas na consulta do que as existentes no grid.", Assert.ThrowsAny(Of Exception)(Sub() grade.ReloadDatabase()).Message)

        grade.AddHeaderCol("Qtde", CellType:=TypeCode.Int32, CellReadOnly:=False)
        ' The WHERE clause names a column the table lacks, so the UPDATE fails in the database.
        grade.SQLUpdate = "UPDATE itens_grade SET qtde=[1] WHERE id=[0] AND nao_existe=1"
        grade.ReloadDatabase()
        Mouse(grade, 1, 1, "OnMouseDown", "OnMouseDoubleClick")
        Dim editor = grade.Controls.OfType(Of TextBox).Single
        editor.Text = "7"
        Privado(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        ' Moving to row 2 makes the grid write row 1. Exactly one dialog appears, carrying the
        ' database error. The active row stays 1 and the stored qtde stays 10.
        Assert.Equal(1, FecharDialogos(Sub() Mouse(grade, 2, 1, "OnMouseDown")))
        Assert.Contains("nao_existe", Mensagens(0))
        Assert.Equal(1, grade.Selection.ActivePosition.Row)
        Assert.Equal("10", ClienteValor(CONEXAO, "SELECT qtde FROM itens_grade WHERE id=1"))
        grade.FindForm.Close()
    End Sub

    ''' <summary>
    ''' Runs the action; the modal window of type T that it opens is handed to olhar, then closed.
    ''' </summary>
    Private Sub Janela(Of T As Form)(ByVal acao As Action, ByVal olhar As Action(Of T))
        Dim visto As Boolean
        ' A WinForms Timer ticks on the UI thread even while the modal window's own message loop
        ' runs inside acao. This lets the handler find that window every 200 ms.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 Dim frm = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Modal)
                                 ' visto makes the handler act on the first modal window of T
                                 ' only. Later ticks return even if another one opens.
                                 If frm Is Nothing OrElse visto Then Return
                                 visto = True
                                 Try
                                     olhar(frm)
                                 Finally
                                     frm.Close()
                                 End Try
                             End Sub
        tmr.Start()
        acao()
        tmr.Stop()
        ' Fails with the type's name if no modal window of T appeared while acao ran.
        Assert.True(visto, GetType(T).Name)
    End Sub

    <Fact>
    Public Sub SourceGrid_menu_copia_imprime_mostra_informacoes_e_exclui_a_linha_confirmada()
        Dim grade = Hospedar()
        grade.AllowDeleteRows = True
        grade.AddHeaderCol("Código")
        grade.AddHeaderCol("Nome")
        For Each linha In {({"A1", "Alfa"}), ({"B2", "Beta"}), ({"C3", "Gama"})}
            grade.AddRow()
            ' Each new row is the last one, RowsCount - 1, after the header at index 0.
            grade(grade.RowsCount - 1, 0) = linha(0)
            grade(grade.RowsCount - 1, 1) = linha(1)
        Next
        grade.ReloadDatabase()

        Mouse(grade, 2, 0, "OnMouseDown", "OnMouseClick")
        ' Clearing the clipboard first stops a stale value from passing the assertion.
        Clipboard.Clear()
        Menu(grade, "Seleção", "Copiar")
        Assert.Equal("B2", Clipboard.GetText)

        Janela(Of PrintPreviewDialog)(Sub() Menu(grade, "Tudo", "Imprimir"),
                                      Sub(dlg)
                                          Dim doc As SourceGrid.Exporter.GridPrintDocument = dlg.Document
                                          ' The print range runs from (0,0) to row 3, column 1:
                                          ' the header and three rows over both columns. Only the
                                          ' Start positions are compared.
                                          Assert.Equal(New SourceGrid.Range(0, 0, 3, 1).Start, doc.RangeToPrint.Start)
                                          ' PreviewPrintController renders the pages in memory
                                          ' instead of sending them to a printer. The four rows
                                          ' must fit on a single page.
                                          Dim previa As New PreviewPrintController
                                          doc.PrintController = previa
                                          doc.Print()
                                          Assert.Single(previa.GetPreviewPageInfo)
                                      End Sub)

        Janela(Of MivirexSourceGridInfo)(Sub() Menu(grade, "Supervisor", "Informações"),
                                         Sub(info)
                                             Assert.Equal("Informações grdItens", info.Text)
                                             Assert.Equal("Linhas", info.MivirexSourceGrid1(6, 0))
                                             ' Row 6 of the info grid is expected to hold the line
                                             ' count: 3 data rows, without the header.
                                             Assert.Equal(3, info.MivirexSourceGrid1(6, 1))
                                         End Sub)

        ' the info window's own grid leaves this grid's current row alone
        Assert.Equal(1, FecharDialogos(Sub() Menu(grade, "Linha", "Excluir")))
        ' Row 2 (B2) is still current, so the question names row 2. The grid then goes from 4 rows
        ' to 3, and Gama moves up from row 3 to row 2.
        Assert.Equal("Excluir a linha 2?", Mensagens(0))
        Assert.Equal(3, grade.RowsCount)
        Assert.Equal("Gama", grade(2, 1))
        grade.FindForm.Close()
    End Sub

    <Fact>
    Public Sub Coluna_mascarada_edita_data_e_hora_e_recusa_data_invalida()
        Dim frm As New Form
        Dim grade As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
        ' The masks take digits only and supply the literals themselves. Typing 31122026 therefore
        ' yields 31/12/2026.
        grade.Columns.Add(New DataGridViewMaskedEditColumn With {.Name = "Data", .Mask = "00/00/0000"})
        grade.Columns.Add(New DataGridViewMaskedEditColumn With {.Name = "Hora", .Mask = "00:00"})
        frm.Controls.Add(grade)
        frm.Show()
        grade.Rows.Add(2)
        Dim editar = Sub(linha As Integer, coluna As Integer, digitado As String)
                         grade.CurrentCell = grade(coluna, linha)
                         ' BeginEdit creates the MaskedTextBox editing control. It must carry the
                         ' column's mask before the digits are set and EndEdit commits them.
                         grade.BeginEdit(True)
                         Dim editor As MaskedTextBox = grade.EditingControl
                         Assert.Equal(CType(grade.Columns(coluna), DataGridViewMaskedEditColumn).Mask, editor.Mask)
                         editor.Text = digitado
                         grade.EndEdit()
                     End Sub
        editar(0, 0, "31122026")
        editar(0, 1, "0930")
        ' 31/02/2026 is no real date and 25:00 no valid time, so both edits are expected to be
        ' refused.
        editar(1, 0, "31022026")
        editar(1, 1, "2500")
        ' DataGridView's indexer takes (column, row), so grade(1, 0) is the Hora cell of row 0 and
        ' grade(0, 1) the Data cell of row 1.
        Assert.Equal("31/12/2026", grade(0, 0).Value)
        Assert.Equal("09:30", grade(1, 0).Value)
        ' a refused value leaves the empty mask
        Assert.Equal("__/__/____", grade(0, 1).Value)
        Assert.Equal("__:__", grade(1, 1).Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Caixa_monetaria_guarda_todos_os_digitos_e_o_editor_formata_com_a_mascara_predefinida()
        Dim caixa As New MivirexTextBox With {.TipoDados = MivirexTextBox.DataType.Monetario, .Mascara = "#,##0.00", .Text = "12345"}
        ' AplicaDados, called through Privado, must return all five digits 12345 even though the
        ' #,##0.00 Mascara is set.
        Assert.Equal("12345", Privado(caixa, "AplicaDados"))
        Dim editor As New MivirexTextBoxEditingControl With {.EditingControlDataGridView = New DataGridView, .TipoDados = MivirexTextBox.DataType.Monetario,
                                                             .MascaraPredefinida = MivirexTextBox.DataPreMask.Monetario2Dec, .Text = "1234"}
        ' The expected text comes from Format, which follows the current culture. For example,
        ' 1234 gives 1,234.00 under en-US and 1.234,00 under pt-BR.
        Assert.Equal(Format(1234D, "#,##0.00"), editor.EditingControlFormattedValue)
    End Sub

End Class
