Imports System.ComponentModel
Imports RePro

Public Class GradesTests

    ''' <summary>
    ''' Focuses the grid before setting CurrentCell to column 1 of the row; each "ED" click that
    ''' follows is expected to load this row.
    ''' </summary>
    Private Sub Selecionar(ByVal grade As DataGridView, ByVal linha As Integer)
        grade.Focus()
        grade.CurrentCell = grade.Rows(linha).Cells(1)
    End Sub

    <Fact>
    Public Sub Variaveis_inclui_edita_exclui_e_recusa_campo_vazio()
        AbrirBase()
        Dim frm As New frmFerramentasVariaveis
        frm.Show()
        Clicar(frm.tbGridSimples, "IN")
        frm.txtNome.Text = "serie"
        frm.txtValor.Text = "1"
        ' The first save, made with an empty description, is expected to raise exactly one dialog;
        ' the second "GR", after txtDescricao is filled, writes the row.
        Assert.Equal(1, FecharDialogos(Sub() Clicar(frm.tbGridSimples, "GR")))
        frm.txtDescricao.Text = "Série"
        Clicar(frm.tbGridSimples, "GR")
        Assert.Equal("1", Consulta("SELECT valor FROM variaveis WHERE nome_variavel='serie'"))

        ' The row is found by name because the base holds other variables and their order is not
        ' assumed.
        Dim linha As Integer = frm.grdvVariaveis.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "serie").Index
        Selecionar(frm.grdvVariaveis, linha)
        Clicar(frm.tbGridSimples, "ED")
        Assert.Equal("Série", frm.txtDescricao.Text)
        frm.txtValor.Text = "2"
        Clicar(frm.tbGridSimples, "GR")
        Assert.Equal("2", Consulta("SELECT valor FROM variaveis WHERE nome_variavel='serie'"))
        ' The grid cell at the same index shows the new value, so the grid is refreshed in place.
        Assert.Equal("2", frm.grdvVariaveis(linha, 1))

        Selecionar(frm.grdvVariaveis, linha)
        Clicar(frm.tbGridSimples, "ED")
        FecharDialogos(Sub() Clicar(frm.tbGridSimples, "EX"))
        Assert.Equal(0L, Consulta("SELECT count(*) FROM variaveis WHERE nome_variavel='serie'"))
        ' Consulta returns a count as Long, so RowCount is widened with CLng to compare with it.
        Assert.Equal(Consulta("SELECT count(*) FROM variaveis"), CLng(frm.grdvVariaveis.RowCount))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Caracteres_inclui_altera_exclui_e_recusa_repetido()
        AbrirBase()
        Dim frm As New frmFerramentasCaracteres
        frm.Show()
        Clicar(frm.tbPadrao, "IN")
        frm.txtCharOrig.Text = "&"
        frm.txtCharDest.Text = "e"
        Clicar(frm.tbPadrao, "GR")
        Assert.Equal("e", Consulta("SELECT char_dest FROM replacer WHERE char_orig='&'"))

        Clicar(frm.tbPadrao, "IN")
        frm.txtCharOrig.Text = "&"
        ' The Validating handler is called through Privado with a CancelEventArgs the test keeps,
        ' so Cancel can be read: a second '&' must be refused because char_orig '&' already
        ' exists.
        Dim args As New CancelEventArgs
        FecharDialogos(Sub() Privado(frm, "txtCharOrig_Validating", frm.txtCharOrig, args))
        Assert.True(args.Cancel)
        ' "CA" drops the refused insert before the row is edited.
        Clicar(frm.tbPadrao, "CA")

        ' Row 0 is the '&' row, since replacer is expected to be empty once it is deleted.
        Selecionar(frm.dgvResult, 0)
        Clicar(frm.tbPadrao, "ED")
        frm.txtCharDest.Text = "E"
        Clicar(frm.tbPadrao, "GR")
        Assert.Equal("E", Consulta("SELECT char_dest FROM replacer WHERE char_orig='&'"))

        Selecionar(frm.dgvResult, 0)
        Clicar(frm.tbPadrao, "ED")
        FecharDialogos(Sub() Clicar(frm.tbPadrao, "EX"))
        Assert.Equal(0L, Consulta("SELECT count(*) FROM replacer"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub WebServices_grava_edita_exclui_e_importa_mantendo_os_existentes()
        AbrirBase()
        ' The table is emptied so that row 0 and the counts refer only to rows this test creates.
        mySQLite.Execute("DELETE FROM webservices")
        Dim frm As New frmFerramentasWebServices
        frm.Show()
        Clicar(frm.tbGridSimples, "IN")
        frm.cmbNFeUF.Buscar = "35"
        frm.cmbNFeTpAmb.Buscar = "2"
        frm.cmbNFeServico.Buscar = "NfeStatusServico"
        frm.txtURL.Text = "https://sp/status"
        Clicar(frm.tbGridSimples, "GR")
        Assert.Equal("https://sp/status", Consulta("SELECT url FROM webservices WHERE cod_uf='35' AND tp_amb=2 AND servico='NfeStatusServico'"))

        Selecionar(frm.dgvResult, 0)
        Clicar(frm.tbGridSimples, "ED")
        frm.txtURL.Text = "https://sp/status2"
        Clicar(frm.tbGridSimples, "GR")
        Assert.Equal("https://sp/status2", Consulta("SELECT url FROM webservices WHERE cod_uf='35'"))

        Dim strArquivo As String = Path.GetTempFileName()
        File.WriteAllText(strArquivo, "<webservices><grupo>" &
            "<ws cod_uf=""35"" tp_amb=""2"" servico=""NfeStatusServico"" url=""https://outra""/>" &
            "<ws cod_uf=""43"" tp_amb=""1"" servico=""NfeRecepcao"" url=""https://rs/recepcao""/>" &
            "</grupo></webservices>")
        Privado(frm, "InserirWS", strArquivo)
        Assert.Equal("https://sp/status2", Consulta("SELECT url FROM webservices WHERE cod_uf='35'"))
        Assert.Equal("https://rs/recepcao", Consulta("SELECT url FROM webservices WHERE cod_uf='43'"))
        Assert.Equal(2, frm.dgvResult.RowCount)

        ' A file with tp_amb 9 is expected to raise exactly one dialog and insert nothing.
        File.WriteAllText(strArquivo, "<webservices><grupo><ws cod_uf=""11"" tp_amb=""9"" servico=""X"" url=""u""/></grupo></webservices>")
        Assert.Equal(1, FecharDialogos(Sub() Privado(frm, "InserirWS", strArquivo)))
        Assert.Equal(0L, Consulta("SELECT count(*) FROM webservices WHERE cod_uf='11'"))

        Selecionar(frm.dgvResult, 0)
        Clicar(frm.tbGridSimples, "ED")
        FecharDialogos(Sub() Clicar(frm.tbGridSimples, "EX"))
        Assert.Equal(1L, Consulta("SELECT count(*) FROM webservices"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Chaves_cria_reabre_e_exclui_uma_receita()
        AbrirBase()
        Dim frm As New frmFerramentasChaves
        frm.Show()
        Clicar(frm.tbPadrao, "IN")
        frm.cmbTemplate.Buscar = 1
        frm.txtNomeChave.Text = "chave"
        frm.chkMod11.Checked = True
        frm.txtNomeElementoDV.Text = "cDV"
        ' Each item is validated through txtID_Validating before saving, which fills its name and
        ' mask from the ID; with IDs 07 and 13 the label shows 12 digits.
        For Each item In {({"01", "07"}), ({"02", "13"})}
            Clicar(frm.tbDados, "IN")
            frm.txtOrdem.Text = item(0)
            frm.txtID.Text = item(1)
            Privado(frm, "txtID_Validating", frm.txtID, New CancelEventArgs)
            Clicar(frm.tbDados, "GR")
        Next
        Assert.Equal("12 Dígitos", frm.lblDigitos.Text)
        Clicar(frm.tbPadrao, "GR")
        ' A checked chkMod11 is stored as "S", concatenated here with the DV element name.
        Assert.Equal("ScDV", Consulta("SELECT mod11 || nome_elemento_dv FROM chaves WHERE nome_chave='chave'"))
        Assert.Equal("nNF:000000000", Consulta("SELECT nome || ':' || mascara FROM chaves_itens WHERE ordem='02' AND id_chave=(SELECT id_chave FROM chaves WHERE nome_chave='chave')"))

        ' The new key is expected in the last row of dgvChaves.
        Selecionar(frm.dgvChaves, frm.dgvChaves.RowCount - 1)
        Clicar(frm.tbPadrao, "ED")
        Assert.Equal(2, frm.dgvChavesItens.RowCount)
        ' Column 2 of the items grid holds the item name.
        Assert.Equal("cUF", frm.dgvChavesItens(0, 2))
        ' item 02 edited: its order keeps the mask and the save replaces it
        Selecionar(frm.dgvChavesItens, 1)
        Clicar(frm.tbDados, "ED")
        Assert.Equal("02", frm.txtOrdem.Text)
        frm.txtID.Text = "08"
        Privado(frm, "txtID_Validating", frm.txtID, New CancelEventArgs)
        Clicar(frm.tbDados, "GR")
        Assert.Equal(2, frm.dgvChavesItens.RowCount)
        Assert.Equal("cNF", frm.dgvChavesItens(1, 2))
        ' Changing item 02's ID to 08 renames it cNF and drops the digit count to 11.
        Assert.Equal("11 Dígitos", frm.lblDigitos.Text)
        Clicar(frm.tbPadrao, "GR")
        ' Only one item whose order ends in 2 remains after the save, so the edited item replaced
        ' the old one rather than being added.
        Assert.Equal("02:cNF", Consulta("SELECT group_concat(ordem || ':' || nome) FROM chaves_itens WHERE ordem LIKE '%2' AND id_chave=(SELECT id_chave FROM chaves WHERE nome_chave='chave')"))
        Selecionar(frm.dgvChaves, frm.dgvChaves.RowCount - 1)
        Clicar(frm.tbPadrao, "ED")
        FecharDialogos(Sub() Clicar(frm.tbPadrao, "EX"))
        ' After the key is deleted, 18 item rows of other keys are expected to remain in
        ' chaves_itens.
        Assert.Equal(18L, Consulta("SELECT count(*) FROM chaves_itens"))
        Assert.Equal(0L, Consulta("SELECT count(*) FROM chaves WHERE nome_chave='chave'"))
        frm.Close()
    End Sub

End Class
