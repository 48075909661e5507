Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports zalratec

' A janela de entrada (FrmBoasVindas), o login, a verificação de licença e a janela Sobre. O servidor de
' licenças é o substituto vazio (stubs/clientesuso.sql), que sempre recusa: nenhum teste grava nele. Os
' testes que precisam da verificação aprovada começam atrás dela, com a base ligada ao PC pela própria
' ativação do programa (FuncoesPrincipais.AtivarsistemaNovoCNPJ) e a janela como a verificação aprovada a
' deixa. Cada teste apaga o config.ini e as bases offline que fez na pasta do programa (App_Path).
Public Class InicioELoginTests
    Implements IDisposable

    ' App_Path é a pasta dos testes.
    Private ReadOnly config As String = App_Path() & "config.ini"
    Private ReadOnly restaura As Action = GuardaPasta(Function(arquivo) arquivo.StartsWith(App_Path()))

    ' Cada teste começa sem config.ini, como num PC novo; um que já houvesse volta no fim.
    Public Sub New()
        File.Delete(config)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each janela In Application.OpenForms.Cast(Of Form).ToList()
            janela.Dispose()
        Next
        restaura()
        ConexaoClienteCrypt = "" : ConexaoClienteCNPJ = "" : ModoOffline = False : nomeaplicativo = "Carbon System"
        CodigoUsuarioLogado = "" : NomeUsuarioLogado = "" : EmpresaUsuarioLogado = "" : listapermissoesdousuario = New List(Of String)
    End Sub

    Private Shared ReadOnly Property Entrada As FrmBoasVindas
        Get
            Return Global.Carbon.My.MyProject.Forms.FrmBoasVindas
        End Get
    End Property

    ''' <summary>
    ''' Liga o PC à base nova como "Ativar Sistema" faz depois de a verificação aprovar (a base vem de
    ''' Sessao.Entrar, com os usuários 1 e 2); o usuário 2 ganha a senha "segredo". A gravação da cópia
    ''' do config.ini no servidor recebe App_Path, que é uma pasta (e falha): nada é gravado no substituto
    ''' do servidor.
    ''' </summary>
    Private Function Ativa(Optional conexaogravada As String = Nothing) As String
        ' conexaogravada: a conexão que fica no config.ini; a cópia offline dos usuários vem da base em uso.
        Dim conexao As String = Sessao.Entrar()
        Assert.Equal("1", New Dadosusuarios().AlteraSenhaUsuario("2", "segredo", 2, conexao))
        Assert.Equal("True", FuncoesPrincipais.AtivarsistemaNovoCNPJ(Sessao.CNPJ, "EMPRESA TESTE LTDA", If(conexaogravada, conexao), False, New CarbonFind.CarbonCarregando, 0, 0))
        ConexaoClienteCrypt = "" : ConexaoClienteCNPJ = "" : CodigoUsuarioLogado = "" : NomeUsuarioLogado = ""
        listapermissoesdousuario = New List(Of String)
        Return conexao
    End Function

    ' Nenhum servidor atende em 127.0.0.2 (o MariaDB daqui escuta só 127.0.0.1).
    Private Const ForaDoAr As String = "server=127.0.0.2;user id=carbon;password=carbon;database=carbon"

    ''' <summary>Abre a janela de entrada como o programa abre (Load) e a deixa como a verificação aprovada deixaria.</summary>
    Private Function AbreAprovada() As FrmBoasVindas
        Entrada.Show()
        Entrada.FrameIdentificaEmpregador.Visible = False
        Entrada.Frameusuarios.Visible = True
        nomeaplicativo = "Ponto Digital.net"
        Return Entrada
    End Function

    Private Shared Sub Tecla(janela As Form, tecla As Keys)
        Dispara(janela, "KeyDown", New KeyEventArgs(tecla))
    End Sub

    <Fact>
    Public Sub NovoPC_ServidorNaoConheceOCNPJ_OfereceOTesteQueAbreAAtivacao()
        Entrada.Show()
        Assert.True(Entrada.FrameIdentificaEmpregador.Visible)
        Entrada.txtcnpj.Text = Sessao.CNPJ
        Entrada.CmdVerificaEmpregador.PerformClick()
        Assert.True(Entrada.Framereailzarteste.Visible)
        Assert.False(Entrada.CmdVerificaEmpregador.Visible)
        Assert.Equal("", Entrada.lblcnpjencontrado.Text)

        Using New Modais()
            Entrada.CmdRealizaTeste.PerformClick()
        End Using
        Dim ativacao = Global.Carbon.My.MyProject.Forms.FrmAtivarUso
        Assert.True(ativacao.Visible)
        Assert.Equal(Sessao.CNPJ, ativacao.TxtCNPJ.Text)
    End Sub

    <Fact>
    Public Sub Ativacao_LigaOPCABaseEAEntradaListaSeusUsuarios()
        Ativa()
        Entrada.Show()
        Assert.Equal({"Gestor (Senha Inicial: 123) - 1", "MASTER (INTERNO) - 0000", "Suporte Técnico - 2"}, Entrada.combousuarios.Items.Cast(Of String))
        ' O servidor não conhece o CNPJ: a entrada volta à identificação do empregador.
        Assert.True(Entrada.FrameIdentificaEmpregador.Visible)
        Assert.False(Entrada.Frameusuarios.Visible)
    End Sub

    <Fact>
    Public Sub Login_TresTentativasPermissoesEUltimoUsuarioESenhaLembrados()
        Ativa()
        Dim janela = AbreAprovada()
        janela.combousuarios.SelectedIndex = 2
        janela.Txtsenha.Text = "errada"
        janela.cmdentrar.PerformClick()
        Assert.Equal("Senha Não Confere! Tentativa 2 de 3 .", janela.epErro.GetError(janela.Txtsenha))

        janela.Txtsenha.Text = "segredo"
        janela.Chklembrarsenha.Checked = True
        janela.cmdentrar.PerformClick()
        Assert.True(janela.IsDisposed)
        Assert.True(Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal.Visible)
        Assert.Equal("2", CodigoUsuarioLogado)
        Assert.Equal("Suporte Técnico", NomeUsuarioLogado)
        Assert.True(verificaseusuariotempermissao(9))

        Entrada.Show()
        Assert.Equal(2, Entrada.combousuarios.SelectedIndex)
        Assert.Equal("segredo", Entrada.Txtsenha.Text)
        Assert.True(Entrada.Chklembrarsenha.Checked)
    End Sub

    <Fact>
    Public Sub Login_MasterSemSenhaNoServidorEUsuarioSemAcessos_RecusadosSemExcecao()
        Dim conexao = Ativa()
        Dim janela = AbreAprovada()
        janela.combousuarios.SelectedIndex = 1
        janela.Txtsenha.Text = "qualquer"
        janela.cmdentrar.PerformClick()
        Assert.Equal("USUÁRIO NÃO ENCONTRADO: 0000", janela.LblStatus.Text)
        Assert.Empty(listapermissoesdousuario)

        Assert.True(New Dadosusuarios().Excluiracessos(New Dadosusuarios.acessosObj With {.codigousuario = "2"}, "2", conexao))
        janela.combousuarios.SelectedIndex = 2
        janela.Txtsenha.Text = "segredo"
        janela.cmdentrar.PerformClick()
        Assert.Equal("2", CodigoUsuarioLogado)
        Assert.False(verificaseusuariotempermissao(9))
    End Sub

    <Fact>
    Public Sub Offline_BaseForaDoAr_EntraPelaCopiaLocal()
        Ativa(ForaDoAr)
        Entrada.Show()
        Assert.Equal("MODO OFFLINE ATIVO", Entrada.LblStatus.Text)
        Assert.True(Entrada.CmdColetadePontoOFFLINE.Visible)
        Assert.Equal("Suporte Técnico - 2", Entrada.combousuarios.Items(2))

        Entrada.combousuarios.SelectedIndex = 2
        Entrada.Txtsenha.Text = "segredo"
        Entrada.cmdentrar.PerformClick()
        Dim principal = Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal
        Assert.True(principal.LblModoOFFLINE.Visible)
        Assert.False(principal.BarraFerramentasPontoDigital.Items(0).Enabled)
        Assert.Equal("2", CodigoUsuarioLogado)
        Assert.Empty(listapermissoesdousuario)
    End Sub

    <Fact>
    Public Sub Offline_Opcao207_PerguntaEFicaOffline()
        Ativa()
        Configuracoes.Gravar_opcao_padrao("207", True, App_Path)
        Entrada.Show()
        Assert.True(ModoOffline)
        Entrada.combousuarios.SelectedIndex = 2
        Entrada.Txtsenha.Text = "segredo"
        Using modal As New Modais(DialogResult.No)
            Entrada.cmdentrar.PerformClick()
            Assert.Equal({"O modo OFFLINE está ativo!" & vbCr & "Deseja alternar para o modo ONLINE?"}, modal.Textos)
        End Using
        Assert.True(Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal.LblModoOFFLINE.Visible)
        Assert.Equal("2", CodigoUsuarioLogado)
        Assert.Empty(listapermissoesdousuario)
    End Sub

    <Fact>
    Public Sub ColetaOffline_SemSenhaAbreARecepcaoComoUsuario9999()
        Ativa(ForaDoAr)
        Entrada.Show()
        Entrada.CmdColetadePontoOFFLINE.PerformClick()
        Assert.True(Global.Carbon.My.MyProject.Forms.RecepcaoBiometrica.Visible)
        Assert.False(Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal.Visible)
        Assert.Equal("9999", CodigoUsuarioLogado)
        Assert.True(coletaauto)
        coletaauto = False
    End Sub

    <Fact>
    Public Sub ColetaAutomatica_Opcao13_ContaESeCancelaComEsc()
        Ativa()
        Configuracoes.Gravar_opcao_padrao("13", True, App_Path)
        Entrada.Show()
        Assert.True(Entrada.framecoletaauto.Visible)
        Assert.False(Entrada.Frameusuarios.Visible)
        Dim fim = Now.AddSeconds(5)
        While Entrada.lbltempo.Text = "9" And Now < fim
            Application.DoEvents()
        End While
        Assert.Equal("8", Entrada.lbltempo.Text)

        Tecla(Entrada, Keys.Escape)
        Assert.False(Entrada.tempocoletaauto.Enabled)
        Assert.False(Entrada.framecoletaauto.Visible)
        Assert.True(Entrada.Frameusuarios.Visible)
    End Sub

    <Fact>
    Public Sub RelatorioPorCPF_Opcao97_EspelhoDoPeriodoEmHtml()
        Dim conexao = Ativa()
        Using banco As New MySqlConnector.MySqlConnection(conexao), comando As New MySqlConnector.MySqlCommand("INSERT INTO funcionarios (codigo, nome, cpf, ativo, codempresa) VALUES (7, @nome, @cpf, 1, '1')", banco)
            comando.Parameters.AddWithValue("@nome", "ANA PAULA")
            comando.Parameters.AddWithValue("@cpf", "123.456.789-01")
            banco.Open()
            comando.ExecuteNonQuery()
        End Using
        Configuracoes.Gravar_opcao_padrao("97", True, App_Path)
        Entrada.Show()
        Assert.True(Entrada.frameemiterelatorioponto.Visible)
        Entrada.txtcpf.Text = "999.999.999-99"
        Assert.Equal("FUNCIONÁRIO NÃO LOCALIZADO", Entrada.lblnomefuncionario.Text)
        Entrada.txtcpf.Text = "123.456.789-01"
        Assert.Equal("ANA PAULA", Entrada.lblnomefuncionario.Text)

        Entrada.comboano.Text = "2024" : Entrada.combomes.SelectedIndex = 2 : Entrada.combodia.Text = "01"
        Entrada.comboano1.Text = "2024" : Entrada.combomes1.SelectedIndex = 2 : Entrada.combodia1.Text = "31"
        ' Mono não entrega um documento ao navegador (Process.Start dele dá Win32Exception): o arquivo fica escrito.
        Dim erro = Record.Exception(Sub() Entrada.cmdemiterelatoriodeponto.PerformClick())
        Assert.True(erro Is Nothing OrElse TypeOf erro Is System.ComponentModel.Win32Exception, erro?.ToString())
        Dim espelho = File.ReadAllText(App_Path() & "relatorioconvencional132024_3132024.html")
        Assert.Contains("ANA PAULA", espelho)
        Assert.Contains("31/03/2024", espelho)
    End Sub

    ' Dois funcionários com o mesmo CPF: TROCAR passa de um ao outro.
    <Fact>
    Public Sub RelatorioPorCPF_MesmoCPF_TrocarPassaAoOutro()
        Dim conexao = Ativa()
        Executa(conexao, "INSERT INTO funcionarios (codigo, nome, cpf, ativo, codempresa) VALUES (7, 'ANA PAULA', @p0, 1, '1'), (8, 'BRUNO LIMA', @p0, 1, '1')", "123.456.789-01")
        Configuracoes.Gravar_opcao_padrao("97", True, App_Path)
        Entrada.Show()
        Entrada.txtcpf.Text = "123.456.789-01"
        Dim primeiro = Entrada.lblnomefuncionario.Text
        Entrada.cmdtrocar.PerformClick()
        Assert.Equal(If(primeiro = "ANA PAULA", "BRUNO LIMA", "ANA PAULA"), Entrada.lblnomefuncionario.Text)
        Entrada.cmdtrocar.PerformClick()
        Assert.Equal(primeiro, Entrada.lblnomefuncionario.Text)
    End Sub

    <Fact>
    Public Sub F4_ListaAsEmpresasDestePC()
        Ativa()
        Entrada.Show()
        Tecla(Entrada, Keys.F4)
        Assert.True(Entrada.Frameselecionarempresa.Visible)
        Assert.Contains(Sessao.CNPJ & " | EMPRESA TESTE LTDA", Entrada.comboempresacnpjcodigo.Items.Cast(Of String))
        Entrada.CmdCancelar.PerformClick()
        Assert.True(Entrada.Frameusuarios.Visible)
    End Sub

    ' Trocar de empresa (F4) guarda as fotos da empresa em uso e traz de volta as guardadas da outra, na pasta
    ' de dados escolhida nas configurações (o registro), que não é a pasta de onde o programa roda.
    <Fact>
    Public Sub TrocaDeEmpresa_TrazDeVoltaAsFotosGuardadasDaOutra()
        Dim pasta = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim semchave As Boolean = Registry.CurrentUser.OpenSubKey("Software\CarbonServices") Is Nothing
        Dim chave = Registry.CurrentUser.CreateSubKey("Software\CarbonServices")
        Dim antes = {chave.GetValue("UtilizaCaminho"), chave.GetValue("CaminhoPadrao")}
        chave.SetValue("UtilizaCaminho", "True") : chave.SetValue("CaminhoPadrao", pasta)
        Try
            ' As pastas com os nomes que o código monta (sem MONO_IOMAP o "\" fica no nome).
            Directory.CreateDirectory(App_Path() & "Fotos\")
            Directory.CreateDirectory(App_Path() & "Fotos22333444000155\")
            File.WriteAllText(Path.Combine(App_Path() & "Fotos22333444000155\", "C1.jpg"), "")
            RenomearPastaFotos(Sessao.CNPJ, "22.333.444/0001-55")
            Assert.True(Directory.Exists(App_Path() & "Fotos11222333000181"))
            Assert.True(File.Exists(Path.Combine(App_Path() & "Fotos", "C1.jpg")))
        Finally
            If semchave Then
                Registry.CurrentUser.DeleteSubKeyTree("Software\CarbonServices")
            Else
                chave.SetValue("UtilizaCaminho", If(antes(0), "")) : chave.SetValue("CaminhoPadrao", If(antes(1), ""))
            End If
            Directory.Delete(pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub F3_CopiaOsUsuariosAtivosParaABaseOffline()
        Dim conexao = Ativa()
        Assert.Equal("1", New Dadosusuarios().Gravarusuario(New Dadosusuarios.usuariosObj With {.codigo = 3, .nome = "Carla"}, 2, conexao))
        Entrada.Show()
        Tecla(Entrada, Keys.F3)
        Assert.Equal("Usuários Atualizados com Sucesso!", Entrada.LblStatus.Text)
        Assert.Contains("Carla - 3", Entrada.combousuarios.Items.Cast(Of String))

        ConexaoClienteCrypt = ""
        Tecla(Entrada, Keys.F3)
        Assert.Equal("Erro ao atualizar dados de Usuários!", Entrada.LblStatus.Text)
    End Sub

    <Fact>
    Public Sub F6_PerguntaAntesDeApagarAConfiguracao()
        Ativa()
        Entrada.Show()
        Using modal As New Modais(DialogResult.No)
            Tecla(Entrada, Keys.F6)
            Assert.Equal({"Deseja RESTAURAR a configuração padrão do sistema?"}, modal.Textos)
        End Using
        Assert.True(File.Exists(config))
    End Sub

    <Fact>
    Public Sub Sobre_VersaoOpcao9011EAtualizacaoQueGuardaAConfiguracaoNaBase()
        Dim conexao = Ativa()
        Entrada.Show()
        Tecla(Entrada, Keys.F1)
        Dim sobre = Global.Carbon.My.MyProject.Forms.FrmSobre
        Assert.True(sobre.Visible)
        Assert.Equal("10.2.2.1", sobre.lblversaoatual.Text)
        ' O servidor não tem versão a oferecer.
        Assert.Equal("", sobre.lblversaoservidor.Text)
        Assert.True(sobre.Chkverificatualizacao.Checked)
        sobre.Chkverificatualizacao.Checked = False
        Assert.False(Configuracoes.Retorna_opcao_padrao("9011", App_Path))

        Tecla(Entrada, Keys.F5)
        Assert.Equal(1, sobre.Tabopcoesajuda.SelectedIndex)
        sobre.chkgravarestauraconfiguracoes.Checked = True
        Using modal As New Modais()
            sobre.cmdatualiza.PerformClick()
            Assert.StartsWith("Será Baixado o Pacote mais recente", modal.Textos.Single())
        End Using
        Assert.Equal("1", New Dadosconfiguracoes().Verificasearquivoconfiguracoesexiste(Sessao.CNPJ, conexao))
        Assert.StartsWith("Erro ao Realizar Atualização. Pacote:  ", Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal.StatusServidor.Text)
        ' a atualização que falha devolve o botão; a tela principal, antes do login, continua fechada
        Assert.True(sobre.cmdatualiza.Enabled)
        Assert.False(Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal.Visible)
    End Sub

    <Fact>
    Public Sub Suporte_PeloMenuPreencheOContatoEPedeAMensagem()
        Dim conexao = Sessao.Entrar()
        Using banco As New MySqlConnector.MySqlConnection(conexao), comando As New MySqlConnector.MySqlCommand("UPDATE empresas SET email = @email WHERE codigo = 1", banco)
            comando.Parameters.AddWithValue("@email", "rh@empresa.test")
            banco.Open()
            comando.ExecuteNonQuery()
        End Using
        Dim principal = Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal
        principal.Show()
        principal.SearchToolStripMenuItem.PerformClick()
        Dim sobre = Global.Carbon.My.MyProject.Forms.FrmSobre
        Assert.Equal(2, sobre.Tabopcoesajuda.SelectedIndex)
        Assert.Equal("rh@empresa.test", sobre.Txtemail.Text)
        sobre.Cmdenviamensagem.PerformClick()
        Assert.Equal("Digite a Mensagem a ser enviada", sobre.epErro.GetError(sobre.Txtmensagem))
    End Sub

    <Fact>
    Public Sub Teste_ConfereOsCamposEOCodigoRecebido()
        Entrada.Show()
        Using New Modais()
            Tecla(Entrada, Keys.F9)
        End Using
        Dim ativacao = Global.Carbon.My.MyProject.Forms.FrmAtivarUso
        ' Começa atrás da consulta do CNPJ na internet, que aqui não se alcança.
        ativacao.FramedadosCNPJ.Visible = True
        ativacao.CMDCOntinuaativacao.PerformClick()
        Assert.Equal("Obrigatório Inserir E-mail", ativacao.epErro.GetError(ativacao.txtemail))
        Assert.Equal("Obrigatório Inserir RAZÃO SOCIAL", ativacao.epErro.GetError(ativacao.txtrazaosocial))

        ' E atrás do e-mail com o código.
        ativacao.FramePagina01.Visible = False
        ativacao.Framecontinua02.Visible = True
        ativacao.Txtcodigoconfirma.Text = "00000"
        Using modal As New Modais()
            ativacao.CMdconcluir.PerformClick()
            Assert.Equal({"Você possui 2 Tentativas!"}, modal.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub InstanciaUnica_Opcao92_AvisaQuandoOutraCopiaRoda()
        Configuracoes.Gravar_opcao_padrao("92", True, App_Path)
        ' Outra cópia: um processo com o mesmo nome deste (o /bin/sleep copiado com esse nome).
        Dim copia = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), Process.GetCurrentProcess().ProcessName)
        Directory.CreateDirectory(Path.GetDirectoryName(copia))
        File.Copy("/bin/sleep", copia)
        Dim outra = Process.Start(copia, "60")
        Try
            Using modal As New Modais()
                Entrada.Show()
                Assert.StartsWith("ATENÇÃO: O APLICATIVO JÁ ESTÁ EM EXECUÇÃO!", modal.Textos.Single())
            End Using
        Finally
            ' Application.Exit deixou na fila a mensagem de encerrar, que fecharia a próxima janela modal.
            Application.DoEvents()
            outra.Kill()
            outra.WaitForExit()
            Directory.Delete(Path.GetDirectoryName(copia), True)
        End Try
    End Sub

End Class
