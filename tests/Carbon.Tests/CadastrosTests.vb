Imports System.IO
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' A janela principal (menus, barra, modo offline, avisos do início) e os cadastros de empresas,
''' funcionários, usuários e sub-cadastros, abertos pelos menus da janela principal com a sessão de
''' Sessao.Entrar (usuário 1 com todas as permissões).
''' </summary>
Public Class CadastrosTests
    Implements IDisposable

    Private Shared ReadOnly Property Principal As FrmTelaPrincipal
        Get
            Return Global.Carbon.My.MyProject.Forms.FrmTelaPrincipal
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each janela In Application.OpenForms.Cast(Of Form).ToList()
            janela.Close()
        Next
        Application.DoEvents()
    End Sub

    ' As permissões do usuário 1 menos a de número dado
    Private Shared Sub RetiraPermissao(numero As Integer)
        For i = 0 To listapermissoesdousuario.Count - 1 Step 2
            If listapermissoesdousuario(i) = CStr(numero) Then listapermissoesdousuario(i + 1) = "0"
        Next
    End Sub

    ' O que a janela aberta mostra: título, abas escolhidas e título do sub-cadastro
    Private Shared Function Descreve(janela As Control) As String
        Dim partes As New List(Of String) From {janela.Text}
        For Each filho As Control In janela.Controls
            If TypeOf filho Is TabControl AndAlso DirectCast(filho, TabControl).SelectedTab IsNot Nothing Then partes.Add(DirectCast(filho, TabControl).SelectedTab.Text)
            If filho.Name = "lbltitulo" Then partes.Add(filho.Text)
            partes.Add(Descreve(filho))
        Next
        Return String.Join("|", partes)
    End Function

    Private Shared Function JanelasAbertas() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f IsNot Principal).ToList()
    End Function

    <Fact>
    Public Sub MenusEBarra_AbremATelaDoRotuloSoComAPermissaoDela()
        Sessao.Entrar()
        Dim p = Principal
        p.Show()
        Dim casos = New(Item As ToolStripItem, Tela As String, Permissao As Integer)() {
            (p.MnucadastroFuncionarios, "Cadastro de Funcionários", 2), (p.MnuUsuariosdosistema, "Cadastro de Usuários", 6),
            (p.ToolStripMenuItem5, "Feriados", 12), (p.Mnucadastroferias, "Férias / Licenças", 13),
            (p.SetoresDaEmpresaToolStripMenuItem, "Setores da Empresa", 7), (p.MotivosDeJustificativasOutrosToolStripMenuItem, "Motivos de Justificativas", 7),
            (p.MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem, "Motivos de Ajuste do Ponto", 7), (p.MnucadastroEmpresas, "Cadastro de Empresas", 1),
            (p.COLETADEPONTOToolStripMenuItem, "Coleta de Ponto", 9),
            (p.CutToolStripMenuItem, "Intervalos Pré-assinalados", 14), (p.RedoToolStripMenuItem, "Turnos (CH)", 11), (p.Mnucadcargahoraria, "Escala Mensal", 10),
            (p.ToolStripMenuItem11, "Relatório Espelho de Ponto Eletrônico", 40), (p.Mnurrelatorioferias, "Férias / Licenças por Período", 41),
            (p.DadosDeFuncionáriosToolStripMenuItem, "|Dados de Funcionários", 43), (p.MnuRelatorioMarcacoesAjustadas, "Relatório de Ajustes", 0),
            (p.MnuRelatorioJornada, "Jornada de Trabalho", 0), (p.ToolStripMenuItem12, "Relatório Geral de Marcações por Período", 50),
            (p.ToolStripMenuItem6, "|Ajuste de Ponto", 15), (p.ApresentaçãoDeJustificativaToolStripMenuItem, "|Apresentação de Justificativa", 80),
            (p.mnuutilitarios, "|Utilitários", 131), (p.MnuGerarArquivoEJ, "|Arquivo Eletrônico de Jornada (AEJ)", 0),
            (p.MenuExportarAFD, "|Arquivo Fonte de Dados (AFD)", 0), (p.Mnuimportaafd, "|Importação de Marcações (AFD)", 131),
            (p.BancoDeHorasToolStripMenuItem, "|Banco de Horas", 136), (p.OptionsToolStripMenuItem, "|Ponto em Tempo Real", 39),
            (p.CmdDetectarSensorBiometrico, "Detectar Sensor Biométrico", 0), (p.ControleDePontoToolStripMenuItem, "Controle de Ponto", 24),
            (p.IndexToolStripMenuItem, "|Atualizar o Sistema", 0), (p.SearchToolStripMenuItem, "|Contactar o Suporte", 0),
            (p.LeitoresBiométricosCompatíveisToolStripMenuItem, "|Leitores Compatíveis", 0), (p.ContentsToolStripMenuItem, "|Sobre o Sistema", 0),
            (p.NewToolStripButton, "Cadastro de Funcionários", 2), (p.OpenToolStripButton, "Coleta de Ponto", 9),
            (p.PrintToolStripButton, "Escala Mensal", 10), (p.PrintPreviewToolStripButton, "|Ajuste de Ponto", 15),
            (p.Cmrelatoriodeponto, "Relatório Espelho de Ponto Eletrônico", 40)}
        Dim todas As New List(Of String)(listapermissoesdousuario)
        For Each caso In casos
            caso.Item.PerformClick()
            Application.DoEvents()
            Dim abertas = JanelasAbertas()
            Assert.True(abertas.Count = 1 AndAlso Descreve(abertas(0)).Contains(caso.Tela), caso.Item.Text & ": " & String.Join(" / ", abertas.Select(AddressOf Descreve)))
            abertas(0).Close()
            If caso.Permissao = 0 Then Continue For
            RetiraPermissao(caso.Permissao)
            Using m As New Modais()
                caso.Item.PerformClick()
                Application.DoEvents()
                Assert.Equal({"FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!"}, m.Textos)
            End Using
            Assert.Empty(JanelasAbertas())
            listapermissoesdousuario = New List(Of String)(todas)
        Next
    End Sub

End Class
