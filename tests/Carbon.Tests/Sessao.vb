Imports zalratec

''' <summary>
''' O estado que a verificação de licença aprovada e um login deixam em FuncoesGerais (o teste começa atrás
''' da verificação, que continua valendo): uma base nova com a empresa 1 e os usuários iniciais 1 e 2, criados
''' pelo próprio Utilitarios, com todas as permissões; o usuário 1 logado.
''' </summary>
Public Module Sessao

    Public Const CNPJ As String = "11.222.333/0001-81"

    Public Function Entrar(Optional produto As String = "Ponto Digital.net") As String
        Dim conexao As String = BancoDeTeste.NovaBase()
        Call New Utilitarios().CriarUsuariosIniciaisMySql(conexao, "2", "Gestor", "EMPRESA TESTE LTDA", CNPJ)
        ConexaoClienteCrypt = conexao
        ConexaoClienteCNPJ = CNPJ
        tipobasedados = 2
        ModoOffline = False
        nomeaplicativo = produto
        CodigoUsuarioLogado = "1"
        NomeUsuarioLogado = "Gestor"
        EmpresaUsuarioLogado = "1"
        listapermissoesdousuario = New Dadosusuarios().Retornalistapermissoesdousuario("1", 2, conexao)
        Return conexao
    End Function

End Module
