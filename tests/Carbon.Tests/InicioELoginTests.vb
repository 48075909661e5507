Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports zalratec

' A janela de entrada (FrmBoasVindas), o login, a verificação de licença e a janela Sobre. O servidor de
' licenças é o substituto vazio (stubs/clientesuso.sql), que sempre recusa: nenhum teste grava nele. Os
' testes que precisam da verificação aprovada começam atrás dela, com a base ligada ao PC pela própria
' ativação do programa (FuncoesPrincipais.AtivarsistemaNovoCNPJ) e a janela como a verificação aprovada a
' deixa. Cada teste apaga o config.ini e as bases offline que fez na pasta do programa (App_Path).
Public Class InicioELoginTests
    Implements IDisposable

    ' App_Path é a pasta dos testes seguida de "\", que no Linux faz parte do nome: os arquivos do programa ficam
    ' ao lado da pasta, com nomes que começam por ela.
    Private ReadOnly config As String = App_Path() & "config.ini"
    Private ReadOnly existiam As String() = ArquivosDoPrograma()

    Private Shared Function ArquivosDoPrograma() As String()
        Return Directory.GetFiles(Path.GetDirectoryName(App_Path())).Where(Function(arquivo) arquivo.StartsWith(App_Path())).ToArray()
    End Function

    Public Sub New()
        Assert.False(File.Exists(config))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each janela In Application.OpenForms.Cast(Of Form).ToList()
            janela.Dispose()
        Next
        For Each arquivo In ArquivosDoPrograma().Except(existiam)
            File.Delete(arquivo)
        Next
        If Directory.Exists(App_Path()) Then Directory.Delete(App_Path())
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
    ''' do config.ini no servidor recebe App_Path, que no Windows é uma pasta (e falha); aqui ela também
    ''' é uma pasta, para que nada seja gravado no substituto do servidor.
    ''' </summary>
    Private Function Ativa(Optional conexaogravada As String = Nothing) As String
        Dim conexao As String = Sessao.Entrar()
        Assert.Equal("1", New Dadosusuarios().AlteraSenhaUsuario("2", "segredo", 2, conexao))
        Directory.CreateDirectory(App_Path())
        Assert.Equal("True", FuncoesPrincipais.AtivarsistemaNovoCNPJ(Sessao.CNPJ, "EMPRESA TESTE LTDA", If(conexaogravada, conexao), False, New CarbonFind.CarbonCarregando, 0, 0))
        ConexaoClienteCrypt = "" : ConexaoClienteCNPJ = "" : CodigoUsuarioLogado = "" : NomeUsuarioLogado = ""
        listapermissoesdousuario = New List(Of String)
        Return conexao
    End Function

    ''' <summary>Abre a janela de entrada como o programa abre (Load) e a deixa como a verificação aprovada deixaria.</summary>
    Private Function AbreAprovada() As FrmBoasVindas
        Entrada.Show()
        Entrada.FrameIdentificaEmpregador.Visible = False
        Entrada.Frameusuarios.Visible = True
        nomeaplicativo = "Ponto Digital.net"
        Return Entrada
    End Function

    Private Shared Sub Tecla(janela As Form, tecla As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(janela, {New KeyEventArgs(tecla)})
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

End Class
