Imports CrystalDecisions.CrystalReports.Engine
Imports RePro

''' <summary>
''' Homologar and Visualizar DANFE, and angDANFE's data and PDF, with the shipped layout
''' (danfes\DANFE_Retrato.rpt) and a procNFe written for the tests.
''' </summary>
Public Class DanfeTests
    ''' <summary>
    ''' Folder under the test output directory that holds the shipped layout; the homologation test
    ''' also writes Copia.rpt into it.
    ''' </summary>
    Private ReadOnly strDanfes As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "danfes")
    Private ReadOnly strProc As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "procNFe.xml")

    ''' <summary>
    ''' Opens the base, stores the layout and an empty logo path, then has angNFeXMLGen reload its
    ''' settings so angDANFE and the viewer form read these values; the default is the shipped
    ''' portrait layout.
    ''' </summary>
    Private Sub Configurar(Optional ByVal modelo As String = "DANFE_Retrato.rpt")
        AbrirBase()
        SalvaConfig("nfe.danfe.modelo", modelo)
        SalvaConfig("nfe.danfe.logotipo", "")
        Call New angNFeXMLGen().LoadConfigsFunctions()
    End Sub

    <Fact>
    Public Sub Homologar_aceita_o_leiaute_entregue_recusa_um_incompleto_e_valida_a_lista()
        AbrirBase()
        Dim frm As New frmFerramentasDANFEHomologar
        frm.MdiParent = Principal()
        frm.Show()
        Dim modelo As String = Path.Combine(strDanfes, "DANFE_Retrato.rpt")
        Dim copia As String = Path.Combine(strDanfes, "Copia.rpt")
        ' Overwrite is True so a Copia.rpt left by an earlier run does not make File.Copy throw.
        File.Copy(modelo, copia, True)
        ' Both files are homologated as tipo 1, so the configuration form is then expected to list
        ' 2 models, and the shipped one keeps its file name as its description.
        For Each arquivo In {modelo, copia}
            FecharDialogos(Sub() Clicar(frm.tbDanfe, "HOM"), arquivo)
            Assert.Equal(0, frm.dgvOcorrencias.RowCount)
            ' The MD5 shown on the form must equal a hash computed separately with ClsCrypto over
            ' the same file.
            Assert.Equal(New ClsCrypto().GetMD5HashFromFile(arquivo), frm.txtMD5.Text)
            frm.txtDescricao.Text = Path.GetFileNameWithoutExtension(arquivo)
            frm.cmbTipo.Buscar = "1"
            frm.cmdHomologar.PerformClick()
        Next
        Assert.Equal("DANFE_Retrato", Consulta("SELECT descricao FROM danfes WHERE modelo='DANFE_Retrato.rpt'"))
        Dim cfg As New frmFerramentasConfiguracoes
        FecharDialogos(Sub() cfg.Show())
        Assert.Equal(2, cfg.cmbNFeDANFEMod.Items.Count)
        cfg.Close()

        Dim ruim As String = Path.Combine(Pasta(), "Ruim.rpt")
        ' Two text edits break the layout: one field reference is renamed and one object name is
        ' changed. The two occurrence messages asserted next, in this order, answer those two
        ' edits, and homologation stays disabled.
        File.WriteAllText(ruim, File.ReadAllText(modelo).Replace("dtEmit.xEndereco", "dtEmit.xFantasia").Replace("nome=""xNome1""", "nome=""xNomeX"""))
        FecharDialogos(Sub() Clicar(frm.tbDanfe, "HOM"), ruim)
        Assert.Equal({"Campo não encontrado: [dtEmit.xFantasia]", "Não encontrei o objeto chamado 'xNome1' pertencente ao campo [dtEmit.xNome]"},
                     frm.dgvOcorrencias.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Assert.False(frm.cmdHomologar.Enabled)

        ' Appending text changes the copy's hash, and after "VAL" only one row is expected to
        ' remain in danfes.
        File.AppendAllText(copia, "<!-- alterado -->")
        FecharDialogos(Sub() Clicar(frm.tbDanfe, "VAL"))
        Assert.Equal(1L, Consulta("SELECT count(*) FROM danfes"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub angDANFE_enche_o_dsDANFE_e_SavePDF_escreve_o_DANFE()
        Configurar()
        Dim danfe As New angDANFE
        danfe.LoadConfig()
        danfe.XMLFilePath = strProc
        Dim ds As dsDANFE = danfe.Dados
        ' The table order is asserted exactly, not only the set of names.
        Assert.Equal({"dtProd", "dtIde", "dtEmit", "dtDest", "dtImages", "dtTransp", "dtDup", "dtTotal", "dtISSQN"}, ds.Tables.Cast(Of DataTable).Select(Function(t) t.TableName))
        Assert.Equal({"Parafuso", "Porca"}, ds.dtProd.Select(Function(p) p.xProd))
        Assert.Equal("35261211222333000181550010000001011000007077", ds.dtIde(0).chNFe)
        ' infProt joins the protocol number and the receipt time with one space.
        Assert.Equal("135260000000099 2026-12-15T10:00:00", ds.dtIde(0).infProt)
        Assert.Equal("Rua Um, 10 - Centro - Sao Paulo/SP", ds.dtEmit(0).xEndereco)
        Assert.Equal("6.00", ds.dtTotal(0).vNF)
        Assert.Equal("101-1", ds.dtDup(0).nDup1)
        Assert.True(ds.dtImages(0).codBarra.Length > 0)
        ' NoLogo follows from the empty nfe.danfe.logotipo stored by Configurar.
        Assert.True(danfe.NoLogo)

        Dim pdf As String = danfe.SavePDF(strProc, "teste-procNFe.pdf").Replace("\", "/")
        ' pdftotext with "-" as output writes the text to standard output, and -layout keeps the
        ' columns; the loop only checks that each value appears somewhere in it.
        Dim texto As String = Executar("pdftotext", "-layout """ & pdf & """ -", Path.GetDirectoryName(pdf))
        For Each valor In {"Empresa Teste Ltda", "Cliente Um Ltda", "Parafuso", "Porca", "35261211222333000181550010000001011000007077", "6.00", "DANFE"}
            Assert.Contains(valor, texto)
        Next
    End Sub

    <Fact>
    Public Sub Visualizar_mostra_o_procNFe_e_sem_logotipo_move_o_nome()
        Configurar()
        Dim frm As New frmFerramentasDANFEVisualizar
        frm.MdiParent = Principal()
        frm.Show()
        FecharDialogos(Sub() Clicar(frm.tbDanfeViewer, "OPEN"), strProc)
        Dim viewer = frm.Controls.OfType(Of CrystalDecisions.Windows.Forms.CrystalReportViewer).Single
        Dim rpt = CType(viewer.ReportSource, ReportDocument)
        ' Without a logo, the logo object is expected at width 0, with the name and address
        ' objects both moved to Left 120.
        Assert.Equal(0, rpt.ReportDefinition.ReportObjects("logotipo1").Width)
        Assert.Equal(120, rpt.ReportDefinition.ReportObjects("xNome1").Left)
        Assert.Equal(120, rpt.ReportDefinition.ReportObjects("xEndereco1").Left)
        Assert.Single(viewer.Controls(0).Controls.OfType(Of PictureBox))
        frm.Close()
    End Sub
End Class
