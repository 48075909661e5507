Imports System.IO
Imports zalratec

Public Class ZalratecTests

    <Fact>
    Public Sub ConfigIni_GravaELeOpcoesNaPastaDoPrograma()
        ' A fresh GUID folder under the temp path keeps runs from sharing a settings file, and the
        ' trailing separator stays part of every path passed in.
        Dim pasta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(pasta)
        Dim config As New Dadosconfiguracoes
        config.Gravar_opcao_padrao("09", True, pasta)
        config.Gravar_opcaotexto_padrao("08", "smtp.local", pasta)
        config.Escreve_INI("STRCON", "01", "valor", pasta)
        Assert.True(config.Retorna_opcao_padrao("09", pasta))
        ' Option 10 was never written, and the test expects False for it.
        Assert.False(config.Retorna_opcao_padrao("10", pasta))
        Assert.Equal("smtp.local", config.Retorna_opcaotexto_padrao("08", pasta))
        Assert.Equal("valor", config.Ler_INI("STRCON", "01", pasta))
        ' Overwriting option 09 must flip it and leave text option 08 intact.
        config.Gravar_opcao_padrao("09", False, pasta)
        Assert.False(config.Retorna_opcao_padrao("09", pasta))
        Assert.Equal("smtp.local", config.Retorna_opcaotexto_padrao("08", pasta))
    End Sub

    <Fact>
    Public Sub Crypto_VoltaComAChaveERecusaOutra()
        Dim cifrado As String = Criptografia.Crypto.Encrypt("Server=127.0.0.1;Pwd=çã", "chave")
        Assert.Equal("Server=127.0.0.1;Pwd=çã", Criptografia.Crypto.Decrypt(cifrado, "chave"))
        ' The IV is an HMAC of the text, so the same text and key give identical output.
        Assert.Equal(cifrado, Criptografia.Crypto.Encrypt("Server=127.0.0.1;Pwd=çã", "chave"))
        Assert.DoesNotContain(vbLf, cifrado)
        ' A wrong key fails on padding or on the HMAC check, and ThrowsAny accepts either
        ' exception.
        Assert.ThrowsAny(Of Exception)(Function() Criptografia.Crypto.Decrypt(cifrado, "outra"))
    End Sub

    <Fact>
    Public Sub Crypto_SHA256EmHexadecimal()
        ' This is the standard "abc" digest, expected as lowercase hex without dashes.
        Assert.Equal("ba7816bf8f01cfea414140de5dae2223b00361a396177a9cb410ff61f20015ad", Criptografia.Crypto.GenerateSHA256String("abc"))
    End Sub

    <Fact>
    Public Sub Conversor_CortaAListaEmLinhasDeTrezeColunas()
        Dim lista As New List(Of String)
        ' Builds two items of 13 strings each, labelled item-column.
        For item = 1 To 2
            For coluna = 0 To 12
                lista.Add(item & "-" & coluna)
            Next
        Next
        Dim tabela As DataTable = New Conversor().ConverterListaItensVendaParaDataTable(lista)
        Assert.Equal(2, tabela.Rows.Count)
        ' Index 4 maps to nomeitem and index 12 to datacadastro.
        Assert.Equal("2-4", tabela.Rows(1)("nomeitem"))
        Assert.Equal("1-12", tabela.Rows(0)("datacadastro"))
    End Sub

End Class
