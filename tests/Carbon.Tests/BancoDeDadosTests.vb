Imports zalratec

''' <summary>
''' Cada classe de dados que as telas usam grava um registro numa base nova (db/carbon.sql, tipobase 2)
''' e o lê de volta campo a campo.
''' </summary>
Public Class BancoDeDadosTests

    <Fact>
    Public Sub Usuarios_GravaELe()
        Dim con As String = NovaBase()
        Dim dados As New Dadosusuarios
        Dim u As New Dadosusuarios.usuariosObj With {.codigo = dados.RetornaMaiorcodigoCadastradousuarios(2, con) + 1,
            .datacadastro = "01/02/2024", .nome = "Ana Lima", .cpf = "111.222.333-44", .codexterno = "7",
            .nascimento = "03/04/1990", .ativo = True, .expiracao = "1",
            .pass = Criptografia.Crypto.Encrypt("segredo", "CHAVE_CRIPTOGRAFIA")}
        Assert.Equal("1", dados.Gravarusuario(u, 2, con))
        Assert.Equal({"1", "Ana Lima", "01/02/2024", "1", "03/04/1990", "7", "111.222.333-44", "1", "segredo"},
                     dados.Retornadadosusuario("1", 2, con))
    End Sub

End Class
