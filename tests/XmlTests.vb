Imports RePro

''' <summary>
''' Each test shows a tool form, calls its private handlers through Privado and then reads its
''' controls. Tests whose forms use the database first call AbrirBase, which copies and opens the
''' database only on its first call, so later tests see the rows earlier tests changed.
''' </summary>
Public Class XmlTests

    ''' <summary>
    ''' Imitates dropping files on the control by invoking its protected OnDragDrop with a FileDrop
    ''' data object. The zeros are the key state and the mouse position, and Move is both the
    ''' allowed and the current effect.
    ''' </summary>
    Private Sub Soltar(ByVal alvo As Control, ByVal arquivos As String())
        Dim dados As New DataObject(DataFormats.FileDrop, arquivos)
        Privado(alvo, "OnDragDrop", New DragEventArgs(dados, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    <Fact>
    Public Sub Validar_assinatura_valida_adulterada_e_arquivos_soltos()
        Dim strPasta As String = Pasta()
        Dim strBoa As String = Path.Combine(strPasta, "boa.xml"), strRuim As String = Path.Combine(strPasta, "ruim.xml")
        GravarNFeAssinada(strBoa, "1")
        ' This file is written with the extra True argument, and the test expects its signature to
        ' be reported invalid while the first file's is valid.
        GravarNFeAssinada(strRuim, "1", True)
        Dim frm As New frmFerramentasAssinaturaArquivo
        frm.Show()
        Privado(frm, "AbrirXML", strBoa)
        Assert.Equal("Assinatura válida!", frm.lblAssinatura.Text)
        Privado(frm, "AbrirXML", strRuim)
        Assert.Equal("Assinatura inválida!", frm.lblAssinatura.Text)

        ' Two files are dropped at once: the first loads into this form and the second into a new
        ' MDI child of the main window, so the last such child must differ from frm.
        Soltar(frm.txtXML, {strBoa, strRuim})
        Dim segunda = Principal.MdiChildren.OfType(Of frmFerramentasAssinaturaArquivo).Last
        Assert.NotSame(frm, segunda)
        Assert.Equal("Assinatura válida!", frm.lblAssinatura.Text)
        Assert.Equal("Assinatura inválida!", segunda.lblAssinatura.Text)
        segunda.Close()

        ' Replacing the file with text that isn't XML makes AbrirXML show exactly one message box,
        ' which FecharDialogos answers and counts.
        File.WriteAllText(strRuim, "isto não é XML")
        Assert.Equal(1, FecharDialogos(Sub() Privado(frm, "AbrirXML", strRuim)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Assinatura_em_lote_da_a_situacao_de_cada_arquivo()
        Dim strPasta As String = Pasta()
        GravarNFeAssinada(Path.Combine(strPasta, "1.xml"), "1")
        GravarNFeAssinada(Path.Combine(strPasta, "2.xml"), "2", True)
        File.WriteAllText(Path.Combine(strPasta, "3.xml"), "<consStatServ versao=""2.00""/>")
        File.WriteAllText(Path.Combine(strPasta, "4.xml"), "texto")
        Dim frm As New frmFerramentasAssinaturaLote
        frm.Show()
        ' Sorting the paths fixes the load order of the four files (valid, tampered, XML without a
        ' signature, plain text) so it matches the expected array.
        Soltar(frm.dgvArquivos, Directory.GetFiles(strPasta).OrderBy(Function(f) f).ToArray)
        Assert.Equal({"Assinatura válida!", "Assinatura inválida!", "Documento sem assinatura", "Arquivo inválido"},
                     Enumerable.Range(0, 4).Select(Function(i) CStr(frm.dgvArquivos(i, 3))).ToArray)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ANSI_para_UTF8_mantem_o_texto_acentuado()
        Dim strArquivo As String = Path.Combine(Pasta(), "ansi.xml")
        ' The file is saved in ISO-8859-1 with a matching declaration, so each accented letter is
        ' one byte. Conversion must keep the letters and rewrite the declaration to UTF-8.
        File.WriteAllText(strArquivo, "<?xml version=""1.0"" encoding=""ISO-8859-1""?><a>Produção açúcar</a>", Text.Encoding.GetEncoding("ISO-8859-1"))
        Dim frm As New frmFerramentasANSIToUTF8
        frm.Show()
        Privado(frm, "AbrirXML", strArquivo)
        Privado(frm, "ConverterToUTF8")
        Assert.Equal("<?xml version=""1.0"" encoding=""UTF-8""?><a>Produção açúcar</a>", frm.txtXMLDestino.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Buscar_XML_por_valor_contido_ou_exato_e_ver_no_visualizador()
        AbrirBase()
        Dim strPasta As String = Pasta()
        Directory.CreateDirectory(Path.Combine(strPasta, "sub"))
        ' Numbers 123, 1234 and 999, one file in a subfolder: a contains search for 123 finds two,
        ' which shows the subfolder is searched, and the exact value search finds only 123.
        GravarNFeAssinada(Path.Combine(strPasta, "a-nfe.xml"), "123")
        GravarNFeAssinada(Path.Combine(strPasta, "sub", "b-nfe.xml"), "1234")
        GravarNFeAssinada(Path.Combine(strPasta, "c-nfe.xml"), "999")
        Dim frm As New frmFerramentasBuscarXML
        frm.Show()
        frm.txtPastaProtocolos.Text = strPasta
        frm.cmbTipoXML.Buscar = "*-nfe*.xml"
        frm.cmbTemplateItens.Buscar = "#"
        frm.txtXPath.Text = "/infNFe/ide/nNF"
        frm.txtValor.Text = "123"
        frm.cmdBuscar.PerformClick()
        Assert.Equal(2, frm.dgvXMLs.RowCount)
        frm.cmbSearchCase.Buscar = "value"
        frm.cmdBuscar.PerformClick()
        Assert.Equal(1, frm.dgvXMLs.RowCount)
        Assert.EndsWith("a-nfe.xml", CStr(frm.dgvXMLs(0, 1)))
        ' a field of the NFe template already begins at /NFe
        frm.cmbTemplate.SelectedIndex = 0
        frm.cmbTemplateItens.Buscar = "/NFe/infNFe/ide/nNF"
        frm.cmdBuscar.PerformClick()
        Assert.Equal(1, frm.dgvXMLs.RowCount)

        ' Choosing the select-all action marks the remaining row with X.
        frm.cmbAcao.Buscar = "select.all"
        Assert.Equal("X", frm.dgvXMLs(0, 0))

        ' Double-clicking a result opens an frmXMLViewer child. IndexOf(">123<") plus one skips
        ' the '>', so the three selected characters are the matched value, which must be
        ' highlighted yellow.
        Privado(frm, "dgvXMLs_CellDoubleClick", frm.dgvXMLs, New DataGridViewCellEventArgs(1, 0))
        Dim visor = Principal.MdiChildren.OfType(Of frmXMLViewer).Last
        Dim i As Integer = visor.txtXML.Text.IndexOf(">123<") + 1
        visor.txtXML.Select(i, 3)
        Assert.Equal(Drawing.Color.Yellow.ToArgb, visor.txtXML.SelectionBackColor.ToArgb)
        Assert.True(visor.txtXML.ReadOnly)
        visor.Close()

        ' With an empty value the search shows one message box, which is counted here.
        frm.txtValor.Text = ""
        Assert.Equal(1, FecharDialogos(Sub() frm.cmdBuscar.PerformClick()))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Manutencao_lista_tabelas_e_executa_consultas_e_comandos()
        AbrirBase()
        Dim frm As New frmQueryEditor
        frm.Show()
        Assert.Contains("usuarios", Enumerable.Range(0, frm.dgvTables.RowCount).Select(Function(i) CStr(frm.dgvTables(i, 0))))
        Dim linha As Integer = Enumerable.Range(0, frm.dgvTables.RowCount).First(Function(i) CStr(frm.dgvTables(i, 0)) = "ufs")
        ' Double-clicking the ufs row of the table list shows that table's CREATE TABLE statement
        ' in the message box.
        Privado(frm, "dgvTables_CellDoubleClick", frm.dgvTables, New DataGridViewCellEventArgs(0, linha))
        Assert.StartsWith("CREATE TABLE ufs", frm.txtMensagem.Text)

        frm.txtSQL.Text = "SELECT uf FROM ufs WHERE cod_uf='35'"
        Privado(frm, "ExecutaQuery")
        Assert.Equal("SP", frm.dgvResultado.Rows(0).Cells(0).Value)

        mySQLite.Execute("INSERT INTO variaveis VALUES('uf_teste', 'XX', 'teste', 'STR', '')")
        ' The uf_teste variable inserted above is substituted for {@uf_teste}, so row 11 becomes
        ' XX. A command that is not a SELECT shows one message box and puts the affected count in
        ' the status bar.
        frm.txtSQL.Text = "UPDATE ufs SET uf='{@uf_teste}' WHERE cod_uf='11'"
        Assert.Equal(1, FecharDialogos(Sub() Privado(frm, "ExecutaQuery")))
        Assert.Equal("XX", Consulta("SELECT uf FROM ufs WHERE cod_uf='11'"))
        Assert.Equal("1 registros afetados.", frm.stbRecordText.Text)

        ' A command on a table that does not exist also ends in exactly one message box.
        frm.txtSQL.Text = "UPDATE tabela_que_nao_existe SET x=1"
        Assert.Equal(1, FecharDialogos(Sub() Privado(frm, "ExecutaQuery")))
        frm.Close()
    End Sub

End Class
