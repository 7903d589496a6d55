Imports RePro

Public Class FuncoesTests

    <Fact>
    Public Sub TrataNull_converte_o_nulo_e_formata_com_a_mascara()
        ' Without a mask, DBNull becomes "" for String, Nothing becomes 0 for Int32, and "12"
        ' becomes the Long 12 for Int64.
        Assert.Equal("", TrataNull(DBNull.Value, TypeCode.String))
        Assert.Equal(0, TrataNull(Nothing, TypeCode.Int32, ""))
        Assert.Equal(12L, TrataNull("12", TypeCode.Int64, ""))
        ' With the mask "00", the number is returned formatted as text, so 2 gives "02" and DBNull
        ' gives "00".
        Assert.Equal("02", TrataNull("2", TypeCode.Int16, "00"))
        Assert.Equal("00", TrataNull(DBNull.Value, TypeCode.Int16, "00"))
    End Sub

    <Fact>
    Public Sub SalvaConfig_atualiza_ou_cria_e_BuscaConfig_le()
        AbrirBase()
        SalvaConfig("nfe.timer", "5000")
        Assert.Equal("5000", BuscaConfig("nfe.timer"))
        ' A key and a value that contain single quotes must round-trip; a missing key reads back
        ' as "".
        SalvaConfig("teste.nova'chave", "a'b")
        Assert.Equal("a'b", BuscaConfig("teste.nova'chave"))
        Assert.Equal("", BuscaConfig("nao.existe"))
    End Sub

    <Fact>
    Public Sub CreateDateDir_cria_a_pasta_do_mes_sob_a_pasta_dada()
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        ' The folder is passed with a leading space and a trailing "\ "; the result is the trimmed
        ' folder, then the current yyyyMM, then a closing backslash, and that folder is created.
        Dim strDir As String = CreateDateDir(FolderPattern(" " & strPasta & "\ "))
        Assert.Equal(strPasta & "\" & Format(Now, "yyyyMM") & "\", strDir)
        Assert.True(Directory.Exists(Path.Combine(strPasta, Format(Now, "yyyyMM"))))
    End Sub

End Class
