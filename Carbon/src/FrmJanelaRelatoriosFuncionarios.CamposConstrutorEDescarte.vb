Partial Public Class FrmJanelaRelatoriosFuncionarios
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

#Region "Contrutores e campos utilizados"

    ''' <summary>
    ''' Classe de busca dos subcadastros
    ''' </summary>
    Private classebuscasubcadastros As New zalratec.Dadossubcadastros

    ''' <summary>
    ''' Classe de busca dos funcionários
    ''' </summary>
    Private classebuscafuncionarios As New zalratec.Dadosfuncionarios

    ''' <summary>
    ''' Classe de busca das configurações
    ''' </summary>
    Private classeconfiguracoes As New zalratec.Dadosconfiguracoes

    ''' <summary>
    ''' Classe que busca as marcações do funcionário digitado
    ''' </summary>
    Private classebuscainseridos As New zalratec.Dadosinseridos

    ''' <summary>
    ''' Classe de busca dos feriados
    ''' </summary>
    Private classebuscaFeriados As New zalratec.Dadosferiados

    ''' <summary>
    ''' Classe de busca das férias
    ''' </summary>
    Private classebuscaFerias As New zalratec.Dadosferias

    ''' <summary>
    ''' Classe de busca de empresas
    ''' </summary>
    Private classebuscaempresas As New zalratec.Dadosempresas

    ''' <summary>
    ''' Classe de busca das jornadas mensais dos funcionários
    ''' </summary>
    Private classebuscaCargapormes As New zalratec.Dadoscargapormes

    ''' <summary>
    ''' Classe de busca dos usuários
    ''' </summary>
    Private classebuscausuarios As New zalratec.Dadosusuarios

    ''' <summary>
    ''' Classe de busca de apresentações
    ''' </summary>
    Private classebuscaapresentacoes As New zalratec.Dadosapresentacoes

    ''' <summary>
    ''' Classe de busca dos horários
    ''' </summary>
    Private classebuscahorarios As New zalratec.Dadoshorarios

    ''' <summary>
    ''' Classe de busca de pre assinalados
    ''' </summary>
    Private classebuscaassinalados As New zalratec.Dadospreassinalados

    ''' <summary>
    ''' Classe de busca dos desconsiderados
    ''' </summary>
    Private classebuscadesconsiderados As New zalratec.Dadosdesconsiderados

    ''' <summary>
    ''' Classe de busca das fotos dos funcionários
    ''' </summary>
    Private classebuscafotos As New zalratec.DadosFotos

    ''' <summary>
    ''' Classe de busca do banco de horas dos funcionários
    ''' </summary>
    Private classebuscabancodehoras As New zalratec.Dadosbancodehoras

    ''' <summary>
    ''' Variável que controla o tamanho da lista de marcações para ver se ela tem marcações faltantes para que possa ser listada corretamente na fórmula do banco de horas
    ''' </summary>
    Private marcacaoimpar As Boolean = False

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so every data-access object above, and
    ''' the relatorio array, exist before any designer control is created. relatorio spans 0 To
    ''' 1000000, which is 1,000,001 string references allocated with each new window, even before
    ''' any report is loaded.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Número de dias marcados do funcionário para que possa contabilizar a falta no relatório nos dias que ele não tem marcações
    ''' </summary>
    Private totaldiasmarcado As Integer = 0
    ''' <summary>
    ''' Número de faltas do funcionário que será utilizado no relatório
    ''' </summary>
    Private diasfalta As Integer = 0
    ''' <summary>
    ''' Variável que soma o total a ser trabalhado nos dias que serão mostrados no relatório
    ''' </summary>
    Public somatotalasertrabalhada As String = "00:00:00"
    ''' <summary>
    ''' Soma total a ser trabalhado no periodo
    ''' </summary>
    Public somaperiodo As String = "00:00:00"
    ''' <summary>
    ''' Array que guarda os totalizadores finais do relatório
    ''' </summary>
    Public totalizadorfinal(0 To 23) As String
    ''' <summary>
    ''' Variável que soma o total do dia incluindo as horas suplementares e extras no banco de horas
    ''' </summary>
    Public somadodia As String = "00:00:00"
    ''' <summary>
    ''' Controla se a impressora foi selecionada
    ''' </summary>
    Private impressoraselecionada As Boolean = False
    ''' <summary>
    ''' String que contém o fim do noturno de acordo com a empresa do funcionário
    ''' </summary>
    Private fimnoturno As String = ""
    ''' <summary>
    ''' String que contém o inicio do noturno de acordo com a empresa do funcionário
    ''' </summary>
    Private inicionoturno As String = ""
    ''' <summary>
    ''' Array que imprime as marcações dos funcionários ao antes das transformações feitas
    ''' </summary>
    Private relatorio(0 To 1000000) As String
    ''' <summary>
    ''' Variável utilizada no controle de importação dos dados para a importação do relatório
    ''' </summary>
    Private WebBrowser As New System.Windows.Forms.WebBrowser
    ''' <summary>
    ''' Controla se a importação está completada
    ''' </summary>
    Private Completed As Boolean = False

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base cleanup run even if disposing a component throws, so the
        ' window handle is still released.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so components is only touched on an explicit
            ' Dispose. components stays Nothing when the designer added no component that needs
            ' it.
            If disposing AndAlso components IsNot Nothing Then
                ' This disposes only what the designer registered in components. Objects created
                ' as fields here are not in that container.
                components.Dispose()
            End If
        Finally
            ' This must stay last: the base Form releases its handle and child controls, which the
            ' components above may still reference while they are disposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
