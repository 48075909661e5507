Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' As ferramentas do ponto (FrmFerramentasdoPonto e frmprint) abertas pelo menu Ferramentas, pela barra de
''' ferramentas ou por FrmTelaPrincipal.JanelaFerramentasdoPonto, como o usuário logado as abre.
''' </summary>
Public Class FerramentasDoPontoTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the connection string that Base() gets from Sessao.Entrar(). Every data call in these
    ''' tests passes it with the same second argument 2, so each test must call Base() before it
    ''' touches the data classes.
    ''' </summary>
    Private conexao As String
    ' O que os testes deixam fora da base: config.ini (opções 08-11 e 99), relatórios e bases offline na pasta.
    Private ReadOnly restaura As Action = GuardaPasta(Function(a) a.EndsWith(".html") Or a.Contains("baseoffline"))
    ''' <summary>
    ''' Undo actions that tests register while they run, such as the ones ServidorSmtp adds. Dispose
    ''' runs them in the order they were added.
    ''' </summary>
    Private ReadOnly desfazer As New List(Of Action)

    ''' <summary>
    ''' Runs the registered undo actions first, then closes the open windows. It then resets the
    ''' global ModoOffline and cancelaemissaorelatorio flags, so a test that turned on offline reads
    ''' or left an emission cancelled does not carry that into the next test. Last, it calls the
    ''' action GuardaPasta returned for .html files and paths containing baseoffline.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each acao In desfazer
            acao()
        Next
        FechaJanelas()
        ModoOffline = False
        cancelaemissaorelatorio = False
        restaura()
    End Sub

    ''' <summary>Empresa 1, os funcionários 1 (ANA) e 2 (BRUNO), ativos, da empresa 1, na escala 1.</summary>
    Private Sub Base()
        ' Each test gets its connection from here. The two employees are then written with it,
        ' with datacadastro 01/01/2024, which the bank-of-hours test later expects to see as the
        ' admission date.
        conexao = Sessao.Entrar()
        Dim funcionarios As New Dadosfuncionarios
        ' cargahoraria "1" links the employee to escala 1, the schedule that Escala() writes. The
        ' return value of Gravarfuncionarios is not checked here.
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1", .cargahoraria = "1", .datacadastro = "01/01/2024"}, 2, conexao)
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 2, .nome = "BRUNO", .codempresa = "1", .cargahoraria = "1", .datacadastro = "01/01/2024"}, 2, conexao)
        ' The main form must be shown before any menu click. Janela() finds the tool window among
        ' Principal.MdiChildren.
        Principal.Show()
    End Sub

    ''' <summary>
    ''' Takes the most recently opened FrmFerramentasdoPonto child, so a test that opens the window
    ''' twice works with the newest one. Last() throws if no such child is open.
    ''' </summary>
    Private Function Janela() As FrmFerramentasdoPonto
        Return Principal.MdiChildren.OfType(Of FrmFerramentasdoPonto)().Last()
    End Function

    ''' <summary>A escala 1: CH 0001 (08-12, 13-17) em todos os dias dos meses de inicio a fim.</summary>
    Private Sub Escala(inicio As Date, Optional fim As Date = Nothing)
        ' Writes horario code 1 with CH 0001: 08:00-12:00 and 13:00-17:00, eight hours a day.
        ' Every day field of the monthly schedule points to it.
        Call New Dadoshorarios().Gravarhorario(New Dadoshorarios.horariosObj With {.codigo = 1, .CH = "0001", .cor = "#00FF00", .entrada01 = "08:00", .saida01 = "12:00", .entrada02 = "13:00", .saida02 = "17:00"}, 2, conexao)
        ' Starts from the first day of inicio's month, so the loop compares whole months. When fim
        ' is left as Nothing (Date.MinValue), the Do...Loop While body still runs once and writes
        ' only inicio's month. Example: inicio 27/02/2024, fim 02/03/2024 writes February, then
        ' 01/03 <= 02/03 writes March, then 01/04 > fim stops.
        Dim mes As New Date(inicio.Year, inicio.Month, 1)
        Do
            ' codigogerado is the month as MMyyyy plus "1". For February 2024 that gives
            ' "0220241".
            Dim escala As New Dadoscargapormes.cargapormesObj With {.mes = CStr(mes.Month), .ano = CStr(mes.Year), .cargahoraria = 1, .codigogerado = Format(mes, "MMyyyy") & "1"}
            ' Sets the public fields d01 to d31 by reflection, all 31 for every month, including
            ' days a short month does not have. A missing field would make GetField return Nothing
            ' and the SetValue call fail.
            For d = 1 To 31
                escala.GetType().GetField("d" & Format(d, "00")).SetValue(escala, "0001")
            Next
            Call New Dadoscargapormes().Gravarcargaporms(escala, 2, conexao)
            mes = mes.AddMonths(1)
        Loop While mes <= fim
    End Sub

    ''' <summary>
    ''' Adds one punch for the employee on the given day, with the date formatted as dd/MM/yyyy. The
    ''' next codigo is read fresh on each call as the current maximum plus 1, so repeated calls
    ''' never reuse a code. The tests show origin "2" listed as BIOMETRIA and origin "4" handled as
    ''' a manual punch.
    ''' </summary>
    Private Sub Marca(dia As Date, hora As String, origem As String, Optional funcionario As String = "1", Optional motivo As String = "")
        Dim inseridos As New Dadosinseridos
        ' Fails the test at once if GravarPontoInserido returns False, rather than letting a later
        ' assertion fail for an unclear reason.
        Assert.True(inseridos.GravarPontoInserido(1, Format(dia, "dd/MM/yyyy"), hora, inseridos.RetornaMaiorcodigoCadastradoinseridos(2, conexao) + 1, funcionario, motivo, origem, 2, conexao))
    End Sub

    ''' <summary>
    ''' Records a working day as punches with origin "2", one per hour and in the given order, each
    ''' with its own new code through Marca.
    ''' </summary>
    Private Sub Jornada(dia As Date, funcionario As String, ParamArray horas() As String)
        For Each hora In horas
            Marca(dia, hora, "2", funcionario)
        Next
    End Sub

    ''' <summary>
    ''' Clears any earlier selection, then selects the first row whose second column equals the
    ''' hour. First throws if no row matches. Selecting in code raises no Click, so the Click event
    ''' is raised afterwards to make the form act on the new selection.
    ''' </summary>
    Private Shared Sub Seleciona(lista As ListView, hora As String)
        lista.SelectedItems.Clear()
        lista.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = hora).Selected = True
        Dispara(lista, "Click")
    End Sub

    ''' <summary>
    ''' Returns the hour column sorted as text. Zero-padded HH:mm sorts by time, so punches saved as
    ''' 12:00 then 08:00 come back as {"08:00", "12:00"}.
    ''' </summary>
    Private Shared Function Horas(lista As ListView) As String()
        Return lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).OrderBy(Function(h) h).ToArray
    End Function

    ''' <summary>
    ''' O botão grava o relatório e o entrega ao programa do sistema (Process.Start). O ShellExecute do Mono 6.8
    ''' recusa um documento não executável (Win32Exception) mesmo com xdg-open instalado; isso vem depois de gravado.
    ''' </summary>
    Private Shared Sub Emite(botao As Button)
        ' Only a Win32Exception whose stack trace passes through Process.Start is swallowed. Any
        ' other failure while writing the report still fails the test.
        Try
            botao.PerformClick()
        Catch ex As System.ComponentModel.Win32Exception When ex.StackTrace.Contains("Process.Start")
        End Try
    End Sub

    ''' <summary>Ferramentas › Ajuste de Ponto, o funcionário 1 digitado e o dia clicado no calendário.</summary>
    Private Function AjusteDoDia(dia As Date) As FrmFerramentasdoPonto
        ' Opens the adjustment tab through the same menu item the user clicks. Janela() then
        ' returns that window.
        Principal.ToolStripMenuItem6.PerformClick()
        Dim j = Janela()
        ' The code is set before the calendar click. Changing this text alone reloads the employee
        ' name, as the invalid-employee test shows with "99", so the click then loads employee 1's
        ' punches.
        j.txtcodfuncionario.Text = "1"
        ClicaDia(j.calendario, dia)
        Return j
    End Function

    Private Function Apresentacoes() As List(Of String)
        ' Returns every justification as one flat list of strings. The period test reads it as 11
        ' strings per record, and the single-record test skips the first two of them.
        Return New Dadosapresentacoes().Retornadadosapresentacoes("", 2, conexao)
    End Function

    ''' <summary>Os eventos do funcionário na tabela: descrição|tempo|data|tipo.</summary>
    Private Function Eventos(funcionario As String) As List(Of String)
        ' The bank-of-hours table comes back flat, 9 strings per event. Integer division drops an
        ' incomplete tail. For two events (18 strings) it reads indices 3, 4, 5 and 7, then 12,
        ' 13, 14 and 16. The tests show type 1 on credits such as HORAS DOADAS and type 0 on
        ' debits such as ATRASO.
        Dim lista = New Dadosbancodehoras().RetornadadosbancodehorasporFuncionario(funcionario, 2, conexao)
        Return Enumerable.Range(0, lista.Count \ 9).Select(Function(i) lista(i * 9 + 3) & "|" & lista(i * 9 + 4) & "|" & lista(i * 9 + 5) & "|" & lista(i * 9 + 7)).ToList
    End Function

    Private Shared Function Banco(j As FrmFerramentasdoPonto) As String()
        ' Builds one line per row: date, description, sign and time. Anything in the description
        ' from the first " (" onward is dropped, so a description of the form X (Y) compares as X.
        ' Example: "dd/MM/yyyy HORAS EXTRAS +00:30:00".
        Return j.listabancodehoras.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text & " " & Split(i.SubItems(4).Text, " (")(0) & " " & i.SubItems(5).Text & i.SubItems(6).Text).ToArray
    End Function

    Private Shared Function Saldo(j As FrmFerramentasdoPonto) As String()
        ' Returns overtime, hours owed and current balance. For example, 00:30:00 of overtime
        ' against 09:00:00 owed gives -08:30.
        Return {j.lblhorasextras.Text, j.lblhorasdevedoras.Text, j.lblsaldoatual.Text}
    End Function

    ''' <summary>O Banco de Horas aberto, o funcionário digitado e a data inicial alterada pelo botão.</summary>
    Private Function BancoDeHoras(funcionario As String, inicio As Date, Optional paratodos As Boolean = False) As FrmFerramentasdoPonto
        ' Opens the tool window on tab index 3. The justification test shows that index 2 selects
        ' TabFerramentas index 2. The call returns a Boolean, which the permission test checks as
        ' False.
        Principal.JanelaFerramentasdoPonto("", 3)
        Dim j = Janela()
        j.Txtcodfuncionario3.Text = funcionario
        ' The option is set before the start date is changed. In the test that passes True, both
        ' employees end up with the INICIO event.
        j.Chkeventoparatodos.Checked = paratodos
        ' OK: o InputBox só devolve o texto com OK, e as perguntas (Sim/Não) só param com Não.
        Using m As New Modais(DialogResult.OK) With {.TextoDigitado = Format(inicio, "dd/MM/yyyy")}
            ' The new start date is stored as an "INICIO CONTAGEM BANCO DE HORAS" event of
            ' 00:00:00 on that day, with type 1, as the bank-of-hours tests read back.
            j.Cmdalteradatainicial.PerformClick()
        End Using
        Return j
    End Function

    Private Shared Function TempoReal(j As FrmFerramentasdoPonto) As String()
        ' Returns code, name and the punch time or AUSENTE for each row, in the order the list
        ' shows them.
        Return j.listatemporeal.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & " " & i.SubItems(3).Text & " " & i.SubItems(4).Text).ToArray
    End Function

    ' ---------- ponto em tempo real ----------

    <Fact>
    Public Sub TempoReal_PresentesEAusentesDeHojePorEmpresaEOFuncionarioAberto()
        Base()
        ' A third employee in company 2, with no schedule. It shows the unfiltered list covering
        ' every company before the company filter narrows it.
        Call New Dadosfuncionarios().Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 3, .nome = "CAIO", .codempresa = "2"}, 2, conexao)
        Marca(Today, "08:00", "2")
        Principal.OptionsToolStripMenuItem.PerformClick()
        Dim j = Janela()
        j.Cmdatualizarinformacoes.PerformClick()
        Assert.Equal({"1 ANA 08:00", "2 BRUNO AUSENTE", "3 CAIO AUSENTE"}, TempoReal(j))
        ' Clicking the combo is what fills its items. Without it, the Single call that looks for
        ' the entry ending in " - 1" would find nothing.
        Dispara(j.comboempresas2, "Click")
        j.comboempresas2.SelectedItem = j.comboempresas2.Items.Cast(Of String).Single(Function(x) x.EndsWith(" - 1"))
        j.Cmdatualizarinformacoes.PerformClick()
        Assert.Equal({"1 ANA 08:00", "2 BRUNO AUSENTE"}, TempoReal(j))
        ' Double-clicking the selected row opens that employee's record as a new MDI child, which
        ' the status text and the single FrmCadFuncionarios confirm.
        j.listatemporeal.Items(0).Selected = True
        Dispara(j.listatemporeal, "DoubleClick")
        Assert.StartsWith("Cadastro de Funcionário Carregado com Sucesso", Principal.StatusServidor.Text)
        Assert.Single(Principal.MdiChildren.OfType(Of FrmCadFuncionarios))
    End Sub

    <Fact>
    Public Sub TempoReal_SemServidorLeABaseOffline()
        Base()
        ' o que a coleta de ponto guarda quando perde o servidor
        Assert.True(New CarbonOffline.DadosLocalDBLite().CriarBasedeDadosOffline(ConexaoClienteCNPJ, "", False))
        ' Only employee 1 is placed in the offline base, together with one offline punch at 07:55.
        ' That is why the offline list shows ANA alone and not BRUNO.
        Assert.True(AtualizaInformacaoFuncionarionaBaseOffline("1"))
        Assert.True(New CarbonOffline.DadosInseridosOffline().GravarPontoInseridoOffline(Format(Today, "dd/MM/yyyy"), "07:55", 1, "1", "OFFLINE", 20, ConexaoClienteCNPJ))
        ' With this flag set, the real-time tab reads the offline base and shows LBLMODOOFFLINE.
        ' Dispose clears the flag again.
        ModoOffline = True
        Principal.OptionsToolStripMenuItem.PerformClick()
        Dim j = Janela()
        j.Cmdatualizarinformacoes.PerformClick()
        Assert.True(j.LBLMODOOFFLINE.Visible)
        Assert.Equal({"1 ANA 07:55"}, TempoReal(j))
    End Sub

    <Fact>
    Public Sub TempoReal_ImprimeAListaEmHtml()
        Base()
        Marca(Today, "08:00", "2")
        Principal.OptionsToolStripMenuItem.PerformClick()
        Dim j = Janela()
        j.Cmdatualizarinformacoes.PerformClick()
        Emite(j.cmdimprimerelatoriogeral)
        ' The report is written into App_Path under a fixed name ending in 111_111. The .html
        ' filter of GuardaPasta restores it afterwards.
        Assert.Contains("ANA", File.ReadAllText(App_Path() & "MarcaçõesdePontoemTempoReal111_111.html"))
    End Sub

    ' ---------- ajuste de ponto ----------

    <Fact>
    Public Sub AjusteDePonto_MarcacoesEHorarioDoDiaClicado()
        Base()
        ' The first day of the current month is always inside the month Escala writes. The punches
        ' are saved out of order to show that both the list and the schedule labels come from the
        ' stored data.
        Dim dia As New Date(Today.Year, Today.Month, 1)
        Escala(dia)
        Marca(dia, "12:00", "2")
        Marca(dia, "08:00", "2")
        Dim j = AjusteDoDia(dia)
        Assert.Equal(Format(dia, "dd/MM/yyyy"), j.lbldata.Text)
        Assert.Equal({"08:00", "12:00", "13:00", "17:00"}, {j.lblentrada01.Text, j.lblsaida01.Text, j.lblentrada02.Text, j.lblsaida02.Text})
        Assert.Equal({"08:00", "12:00"}, Horas(j.listamarcacoes))
        Assert.Equal("BIOMETRIA", j.listamarcacoes.Items(0).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub AjusteDePonto_IncluiMarcacoesManuaisComMotivoEOperador()
        Base()
        Dim dia As Date = Today.AddDays(-3)
        Marca(dia, "08:00", "2")
        ' um motivo de ajuste de ponto (sub-cadastro 17)
        Call New Dadossubcadastros().Gravarsubcadastros(New Dadossubcadastros.subcadastrosObj With {.codigo = 1, .tipo = 17, .descricao = "ESQUECEU"}, 2, conexao)
        Dim j = AjusteDoDia(dia)
        j.cmdincluimarcacao.PerformClick()
        Assert.True(j.frameincluimarcacao.Visible)
        j.txthoraincluir.Text = "12:00"
        j.txthoraincluir02.Text = "13:00"
        j.Txthoraincluir3.Text = ""
        j.Txthoraincluir4.Text = ""
        Dispara(j.combootivoinclui, "GotFocus")
        j.combootivoinclui.SelectedItem = "ESQUECEU"
        Using m As New Modais(DialogResult.Yes)
            j.cmdincluir.PerformClick()
        End Using
        ' Six strings per punch: index 2 is the hour, 4 the motive, 5 the origin. The manual
        ' punches come back with origin "4" and with the motive prefixed by the operator code, so
        ' "1:ESQUECEU".
        Dim linhas = New Dadosinseridos().Retornalistainseridosnadataporfuncionario("1", dia, 2, conexao)
        ' hora|motivo (o operador e o motivo)|origem
        Assert.Equal({"08:00||2", "12:00|1:ESQUECEU|4", "13:00|1:ESQUECEU|4"},
                     Enumerable.Range(0, linhas.Count \ 6).Select(Function(i) linhas(i * 6 + 2) & "|" & linhas(i * 6 + 4) & "|" & linhas(i * 6 + 5)).OrderBy(Function(x) x))
        Assert.Equal({"08:00", "12:00", "13:00"}, Horas(j.listamarcacoes))
    End Sub

    <Fact>
    Public Sub AjusteDePonto_DesconsideraReconsideraEExcluiManual()
        Base()
        Dim dia As Date = Today.AddDays(-3)
        Marca(dia, "08:00", "2")
        Marca(dia, "12:00", "4")
        Dim j = AjusteDoDia(dia)
        ' The punch at 08:00 is marked as discarded with motive DUPLICADA. Loading the punches
        ' again then hides it and leaves only 12:00 in the list.
        j.cmddesconsiderar.PerformClick()
        Assert.True(j.framedesconsidera.Visible)
        Seleciona(j.listadesconsiderar, "08:00")
        j.combomotivodesconsidera.Text = "DUPLICADA"
        Using m As New Modais(DialogResult.Yes)
            j.cmddesconsideraponto.PerformClick()
            Assert.Contains("Marcação Desconsiderada com Sucesso!", m.Textos)
        End Using
        Dim desconsiderados = New Dadosdesconsiderados().Retornalistadesconsideradosnadatafuncionario("1", dia, 2, conexao)
        Assert.Equal({"08:00", "DUPLICADA"}, {desconsiderados(3), desconsiderados(5)})

        j.cmdcarregamarcacoes.PerformClick()
        Assert.Equal({"12:00"}, Horas(j.listamarcacoes))
        ' This button lists every punch again, with the discarded one shown in red. Excluding that
        ' red row deletes the discarded record, not the punch, so 08:00 comes back as a normal
        ' punch.
        j.cmdmarcacoes.PerformClick()
        Seleciona(j.listamarcacoes, "08:00")
        Assert.Equal(Drawing.Color.Red, j.listamarcacoes.SelectedItems(0).BackColor)
        Using m As New Modais(DialogResult.Yes)
            j.cmdexcluiselecionado.PerformClick()
        End Using
        Assert.Empty(New Dadosdesconsiderados().Retornalistadesconsideradosnadatafuncionario("1", dia, 2, conexao))
        Assert.Equal({"08:00", "12:00"}, Horas(j.listamarcacoes))

        ' The 08:00 punch has origin "2", so excluding it is refused. The manual 12:00 punch can
        ' be deleted, which leaves exactly one six-string record for the day.
        Seleciona(j.listamarcacoes, "08:00")
        Using m As New Modais(DialogResult.Yes)
            j.cmdexcluiselecionado.PerformClick()
            Assert.Contains("NÃO será possível sua EXCLUSÃO!", m.Textos.Single)
        End Using
        Seleciona(j.listamarcacoes, "12:00")
        Using m As New Modais(DialogResult.Yes)
            j.cmdexcluiselecionado.PerformClick()
            Assert.Contains("Marcação Manual Excluída com Sucesso!", m.Textos)
        End Using
        Assert.Equal(6, New Dadosinseridos().Retornalistainseridosnadataporfuncionario("1", dia, 2, conexao).Count)
    End Sub

    <Fact>
    Public Sub AjusteDePonto_ReenviaOComprovantePorEmail()
        Base()
        Call New Dadosfuncionarios().Atualizarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1", .email = "ana@empresa.example"}, 2, conexao)
        Dim dia As Date = Today.AddDays(-3)
        Marca(dia, "08:00", "2")
        ' ServidorSmtp adds its own undo action to desfazer, so the mail server is stopped in
        ' Dispose. Mensagens returns each message as a header and body pair.
        Dim caixa = ServidorSmtp(desfazer)
        Dim j = AjusteDoDia(dia)
        Seleciona(j.listamarcacoes, "08:00")
        j.cmdreenviaconfirmacao.PerformClick()
        Assert.Equal("E-mail de Confirmação enviado com sucesso! (ana@empresa.example)", Principal.StatusServidor.Text)
        Assert.True(Espera(Function() Mensagens(caixa).Any, 10))
        Dim mensagem = Mensagens(caixa)(0)
        Assert.Contains("To: ana@empresa.example", mensagem.Item1)
        Assert.Contains("(ANA) - PONTO REGISTRADO", mensagem.Item1)
        Assert.Contains("CONFIRMAÇÃO REENVIADA EM", mensagem.Item2)
    End Sub

    <Fact>
    Public Sub AjusteDePonto_ImprimeAJustificativaDoAjuste()
        Base()
        Dim dia As Date = Today.AddDays(-3)
        ' The motive is stored with an operator prefix, "1:". The justification receipt shows only
        ' the text after it.
        Marca(dia, "12:00", "4", motivo:="1:ESQUECEU O CRACHÁ")
        Dim j = AjusteDoDia(dia)
        Seleciona(j.listamarcacoes, "12:00")
        j.cmdemitejustificativa.PerformClick()
        Dim recibo As frmprint = Global.Carbon.My.MyProject.Forms.frmprint
        Assert.True(recibo.framejustificativaponto.Visible)
        Assert.Equal({"EMPRESA TESTE LTDA", "ANA", Format(dia, "dd/MM/yyyy"), "12:00", "ESQUECEU O CRACHÁ"},
                     {recibo.lblrazaosocial2.Text, recibo.lblnomefuncionario.Text, recibo.lbldatajustificativa.Text, recibo.lblhorario.Text, recibo.lbljustificativa.Text.Trim})
        ' a impressora padrão: CUPS com cups-pdf, que grava ~/PDF
        Dim novos = NovosPdfs()
        ' Printing closes the receipt. The PDF then turns up among the new files that NovosPdfs
        ' reports, with up to 30 seconds allowed.
        recibo.cmdimprimir.PerformClick()
        Assert.True(recibo.IsDisposed)
        Assert.True(Espera(Function() novos().Any, 30))
    End Sub

    ' ---------- justificativas ----------

    <Fact>
    Public Sub Justificativa_DeUmFuncionarioNumDia_ListaAbreModificaLocalizaEExclui()
        Base()
        Dim d = Format(Today.AddDays(-3), "dd/MM/yyyy")
        Principal.JanelaFerramentasdoPonto("", 2)
        Dim j = Janela()
        ' Passing 2 opens the window with TabFerramentas already on index 2.
        Assert.Equal(2, j.TabFerramentas.SelectedIndex)
        j.txtcodfuncionario2.Text = "1"
        Assert.Equal("ANA", j.Txtnomefuncionario2.Text)
        j.optopcaoatestado7.Checked = True
        j.Txtmotivo.Text = "CONSULTA MEDICA"
        j.txtdataapresentacao.Text = d
        j.chkabonadia.Checked = True
        j.CmdSalvar.PerformClick()
        Assert.Equal("Justificativa Cadastrada com Sucesso! ", Principal.StatusServidor.Text)
        ' codfuncionario, descricao, tipo (dia único), opcaotipo, motivoopcao, datainicio, datafim, abona, usuário
        Assert.Equal({"1", "CONSULTA MEDICA", "0", "7", "", d, d, "1", "1"}, Apresentacoes().Skip(2))

        j.txtcodfuncionario2.Text = "1"
        j.Cmdexibejustificativas.PerformClick()
        Assert.True(j.framelocalizaapresentacao.Visible)
        Assert.Equal({"1", d, d, "CONSULTA MEDICA", "Atestado"}, j.listaapresentacoes.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(5).Select(Function(x) x.Text))
        Emite(j.cmdimprimir)
        Assert.Contains("CONSULTA&nbsp;MEDICA", File.ReadAllText(App_Path() & "ApresentaçõesdeJustificativaporFuncionário111_111.html"))

        ' The selected justification opens read-only. Only after CmdModificar can it be saved.
        ' Saving on a date that already has one asks about the duplicate, and the Yes answer lets
        ' the change through, so description index 3 becomes EXAME.
        j.listaapresentacoes.Items(0).Selected = True
        j.cmdbreapresentacao.PerformClick()
        Assert.Equal({"1", "Somente Leitura", "CONSULTA MEDICA", d}, {j.lblcodigo.Text, j.LblStatus.Text, j.Txtmotivo.Text, j.txtdataapresentacao.Text})
        j.CmdModificar.PerformClick()
        j.Txtmotivo.Text = "EXAME"
        Using m As New Modais(DialogResult.Yes)
            j.CmdSalvar.PerformClick()
            Assert.StartsWith("Já existe Apresentação para este funcionário, para esta data!", m.Textos.Single)
        End Using
        Assert.Equal("Justificativa Alterada com Sucesso!", Principal.StatusServidor.Text)
        Assert.Equal("EXAME", Apresentacoes()(3))

        j.CmdNovo.PerformClick()
        j.CmdLocalizarApresentacao.PerformClick()
        ' The search panel is driven through its own controls: the text box, Buscar, then the
        ' select button. This loads record 1 before it is deleted.
        j.CarbonFind4.Controls.Find("txtbusca", True)(0).Text = "EXA"
        j.CarbonFind4.Buscar()
        DirectCast(j.CarbonFind4.Controls.Find("cmdselecionar", True)(0), Button).PerformClick()
        Assert.Equal({"1", "EXAME"}, {j.lblcodigo.Text, j.Txtmotivo.Text})
        Using m As New Modais(DialogResult.Yes)
            j.CmdExcluir.PerformClick()
        End Using
        Assert.Equal("Apresentação Excluída com Sucesso!", Principal.StatusServidor.Text)
        Assert.Empty(Apresentacoes())
    End Sub

    <Fact>
    Public Sub Justificativa_DeTodosOsFuncionariosNumPeriodo()
        Base()
        Principal.JanelaFerramentasdoPonto("", 2)
        Dim j = Janela()
        j.chktodososfuncionarios.Checked = True
        j.cmdverlista.PerformClick()
        ' "TODAS AS EMPRESAS" checks every employee in the list, so both 1 and 2 receive the
        ' period.
        j.comboempresas.SelectedItem = "TODAS AS EMPRESAS"
        Assert.Equal({"1", "2"}, j.listafuncionarios.CheckedItems.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(x) x))
        j.Cmdvolta01.PerformClick()
        j.optperiodo.Checked = True
        j.optopcaoatestado9.Checked = True
        j.Txtmotivo.Text = "GREVE"
        ' SelectedIndex 1 is February, as the expected dates show: 03/02/2024 to 05/02/2024.
        j.combodia.Text = "03" : j.combomes.SelectedIndex = 1 : j.comboano.Text = "2024"
        j.combodia1.Text = "05" : j.combomes1.SelectedIndex = 1 : j.comboano1.Text = "2024"
        j.CmdSalvar.PerformClick()
        Assert.Equal("Justificativas para Funcionários Selecionados Realizadas com Sucesso! ", Principal.StatusServidor.Text)
        Dim linhas = Apresentacoes()
        ' codfuncionario|descricao|tipo (período)|opcaotipo|datainicio|datafim
        Assert.Equal({"1|GREVE|1|9|03/02/2024|05/02/2024", "2|GREVE|1|9|03/02/2024|05/02/2024"},
                     Enumerable.Range(0, linhas.Count \ 11).Select(Function(i) String.Join("|", {2, 3, 4, 5, 7, 8}.Select(Function(k) linhas(i * 11 + k)))).OrderBy(Function(x) x))
    End Sub

    ' ---------- banco de horas ----------

    <Fact>
    Public Sub BancoDeHoras_DataInicialAnaliseDoSaldoEImpressao()
        Base()
        ' Worked example with an eight-hour schedule. Day 0 ends at 17:30, giving +00:30. Day 1
        ' ends at 16:00, giving -01:00. Day 2 has no punches, giving FALTA -08:00. Today is after
        ' the proposed limit. Totals: 00:30 overtime, 09:00 owed, balance -08:30.
        Dim inicio As Date = Today.AddDays(-3)
        Escala(inicio, Today)
        Jornada(inicio, "1", "08:00", "12:00", "13:00", "17:30")
        Jornada(inicio.AddDays(1), "1", "08:00", "12:00", "13:00", "16:00")
        Dim j = BancoDeHoras("1", inicio)
        Dim d = Function(n As Integer) Format(inicio.AddDays(n), "dd/MM/yyyy")
        Assert.Equal({"INICIO CONTAGEM BANCO DE HORAS|00:00:00|" & d(0) & "|1"}, Eventos("1"))
        ' Um Esc antes (ele cancela a emissão em curso) não cancela a análise.
        Dispara(j, "KeyDown", New KeyEventArgs(Keys.Escape))
        j.Cmdanalisar.PerformClick()
        ' até ontem (a data limite que a tela propõe)
        Assert.Equal({d(0) & " HORAS EXTRAS +00:30:00", d(0) & " INICIO CONTAGEM BANCO DE HORAS +00:00:00", d(1) & " HORAS DEVEDORAS -01:00:00", d(2) & " FALTA -08:00:00"}, Banco(j))
        Assert.Equal({"00:30:00", "09:00:00", "-08:30"}, Saldo(j))
        Assert.Equal("Negativo", j.lblstatussaldo.Text)
        Emite(j.Cmdimprimebancodehoras)
        Assert.Contains("SALDO FINAL :-08:30 (Negativo)", File.ReadAllText(App_Path() & "BancodeHoras111_111.html"))
    End Sub

    <Fact>
    Public Sub BancoDeHoras_EventoIncluidoEExcluidoEFaltaLancadaComoCompensacao()
        Base()
        ' Day 0 has an exact eight-hour day. Yesterday has no punches, and with chkfaltabanco
        ' checked it appears as an absence not yet discounted.
        Dim inicio As Date = Today.AddDays(-2)
        Escala(inicio, Today)
        Jornada(inicio, "1", "08:00", "12:00", "13:00", "17:00")
        Dim j = BancoDeHoras("1", inicio)
        Dim ontem = Format(inicio.AddDays(1), "dd/MM/yyyy")
        j.chkfaltabanco.Checked = True
        j.Cmdanalisar.PerformClick()
        j.listabancodehoras.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(4).Text.StartsWith("FALTA - NÃO DESCONTADO")).Selected = True
        Dispara(j.listabancodehoras, "Click")
        ' Posting the absence records a type 0 COMPENSAÇÃO of 08:00:00 for yesterday. The balance
        ' becomes 00:00 overtime and 08:00 owed, so -08:00.
        j.Cmdlancafalta.PerformClick()
        Assert.Contains("COMPENSAÇÃO EM BANCO DE HORAS|08:00:00|" & ontem & "|0", Eventos("1"))
        Assert.Equal({"00:00:00", "08:00:00", "-08:00"}, Saldo(j))

        ' Adding two credited hours on yesterday moves overtime to 02:00:00 and the balance to
        ' -06:00.
        j.Cmdinserenovoevento.PerformClick()
        Assert.Equal(1, j.TabBancodehoras.SelectedIndex)
        j.TxtDatadoevento.Text = ontem
        j.txthoras.Text = "02:00:00"
        j.Txtdescricaobanco.Text = "HORAS DOADAS"
        j.cmdincluibancodehoras.PerformClick()
        Assert.Contains("HORAS DOADAS|02:00:00|" & ontem & "|1", Eventos("1"))
        Assert.Equal({"02:00:00", "08:00:00", "-06:00"}, Saldo(j))

        ' Double-clicking loads the event into the edit tab, and the delete button then removes
        ' that event.
        j.listabancodehoras.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(4).Text = "HORAS DOADAS").Selected = True
        Dispara(j.listabancodehoras, "DoubleClick")
        Using m As New Modais(DialogResult.Yes)
            j.cmdexcluirbancodehoras.PerformClick()
        End Using
        Assert.Equal("Evento Excluído com Sucesso!", Principal.StatusServidor.Text)
        Assert.DoesNotContain("HORAS DOADAS|02:00:00|" & ontem & "|1", Eventos("1"))
    End Sub

    <Fact>
    Public Sub BancoDeHoras_EventoDeDebitoAbertoPeloNumeroESalvoContinuaDebito()
        Base()
        Dim ontem = Format(Today.AddDays(-1), "dd/MM/yyyy")
        ' A debit event (tipo 0) recorded directly. Opening it by number must check the
        ' negative-balance option, and saving it again must keep type 0.
        Call New Dadosbancodehoras().Gravarbancodehoras(New Dadosbancodehoras.bancodehorasObj With {.codigo = 1, .codfuncionario = "1", .datacadastro = ontem, .descricao = "ATRASO", .tipo = 0, .tempo = "01:00:00", .datainicio = ontem, .datafim = ontem, .funcionariologado = "1"}, 2, conexao)
        Escala(Today.AddDays(-1), Today)
        Dim j = BancoDeHoras("1", Today.AddDays(-1))
        j.txtcodeventoabre.Text = "1"
        j.Cmdabreevento.PerformClick()
        Assert.True(j.optsaldonegativo.Checked)
        j.cmdincluibancodehoras.PerformClick()
        Assert.Contains("ATRASO|01:00:00|" & ontem & "|0", Eventos("1"))
    End Sub

    <Fact>
    Public Sub BancoDeHoras_DataInicialEventoEBancoParaTodosOsFuncionarios()
        Base()
        ' ANA works exactly eight hours on day 0, while BRUNO ends at 18:00 and earns +1:00. Both
        ' miss yesterday, -8:00, and both get PONTE, +1:00. That gives -07:00 for ANA and -06:00
        ' for BRUNO.
        Dim inicio As Date = Today.AddDays(-2)
        Dim d0 = Format(inicio, "dd/MM/yyyy")
        Escala(inicio, Today)
        Jornada(inicio, "1", "08:00", "12:00", "13:00", "17:00")
        Jornada(inicio, "2", "08:00", "12:00", "13:00", "18:00")
        Dim j = BancoDeHoras("1", inicio, paratodos:=True)
        j.Cmdinserenovoevento.PerformClick()
        j.TxtDatadoevento.Text = d0
        j.txthoras.Text = "01:00:00"
        j.Txtdescricaobanco.Text = "PONTE"
        Using m As New Modais(DialogResult.Yes)
            j.cmdincluibancodehoras.PerformClick()
        End Using
        For Each funcionario In {"1", "2"}
            Assert.Equal({"INICIO CONTAGEM BANCO DE HORAS|00:00:00|" & d0 & "|1", "PONTE|01:00:00|" & d0 & "|1"}, Eventos(funcionario))
        Next

        ' Um Esc antes (ele cancela a emissão em curso) não cancela a próxima.
        Dispara(j, "KeyDown", New KeyEventArgs(Keys.Escape))
        j.TabBancodehoras.SelectedIndex = 2
        Dim prefixo = App_Path() & "BancodeHorasGeral"
        Emite(j.GerarBancodehorasparatodos)
        ' The general report's name is App_Path + BancodeHorasGeral plus a varying ending, so it
        ' is found by wildcard. Single requires exactly one matching file.
        Dim html = File.ReadAllText(Directory.GetFiles(Path.GetDirectoryName(prefixo), Path.GetFileName(prefixo) & "*.html").Single)
        ' Cada um com a sua data inicial e os seus eventos: ANA -8:00 +1:00, BRUNO +1:00 -8:00 +1:00.
        Assert.Equal({"Funcionário: 1 - ANA", "SALDO FINAL :-07:00 (Negativo)", "Funcionário: 2 - BRUNO", "SALDO FINAL :-06:00 (Negativo)"},
                     Regex.Matches(html, "(Funcionário: \d - \w+|SALDO FINAL :[^<]*)").Cast(Of Match).Select(Function(x) x.Value))
        Assert.Equal(2, Regex.Matches(html, "PONTE").Count)
    End Sub

    ' ---------- as regras de que esses trabalhos dependem ----------

    <Fact>
    Public Sub Permissoes_CadaAbaPedeASua()
        Base()
        ' sem as funções 39 (tempo real), 15 (ajuste), 80 (justificativas) e 136 (banco de horas)
        For cont = 0 To listapermissoesdousuario.Count - 1 Step 2
            If {"39", "15", "80", "136"}.Contains(listapermissoesdousuario(cont)) Then listapermissoesdousuario(cont + 1) = "0"
        Next
        Using m As New Modais(DialogResult.OK)
            For Each aba In {"0", "1", "2", "3"}
                ' With the four flags off, every tab index is refused: the call returns False and
                ' shows the same message once per tab.
                Assert.False(Principal.JanelaFerramentasdoPonto("", aba))
            Next
            Assert.Equal(Enumerable.Repeat("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", 4), m.Textos)
        End Using
        ' A barra de ferramentas abre a janela no ajuste de ponto, com a função 15; cada outra aba ainda pede a sua.
        listapermissoesdousuario(listapermissoesdousuario.IndexOf("15") + 1) = "1"
        ' The toolbar button opens the window with function 15 allowed. Switching to the real-time
        ' or bank-of-hours tab is still checked by its own function, and the lists stay empty.
        Principal.PrintPreviewToolStripButton.PerformClick()
        Dim j = Janela()
        Assert.False(j.frameprincipal.Visible)
        j.TabFerramentas.SelectedIndex = 0
        j.Cmdatualizarinformacoes.PerformClick()
        Assert.Equal("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO: TEMPO REAL", Principal.StatusServidor.Text)
        Assert.Empty(j.listatemporeal.Items)
        j.TabFerramentas.SelectedIndex = 3
        Using m As New Modais(DialogResult.OK)
            j.Txtcodfuncionario3.Text = "1"
            j.Cmdanalisar.PerformClick()
            Assert.Equal({"FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!"}, m.Textos)
        End Using
        Assert.Empty(j.listabancodehoras.Items)
    End Sub

    <Fact>
    Public Sub AjusteDePonto_FuncionarioHoraEMarcacaoInvalidos()
        Base()
        Dim dia As Date = Today.AddDays(-3)
        Marca(dia, "08:00", "2")
        Dim j = AjusteDoDia(dia)
        ' An unknown code clears the name and disables both the include and discard buttons.
        ' Typing "1" again enables them.
        j.txtcodfuncionario.Text = "99"
        Assert.Equal("SELECIONE O FUNCIONÁRIO", j.txtnomefuncionario.Text)
        Assert.False(j.cmdincluimarcacao.Enabled Or j.cmddesconsiderar.Enabled)
        j.txtcodfuncionario.Text = "1"
        j.cmdincluimarcacao.PerformClick()
        ' An hour of 25:00 is rejected through the error provider on the field, and nothing is
        ' saved.
        j.txthoraincluir.Text = "25:00"
        j.cmdincluir.PerformClick()
        Assert.Equal("Digite um Valor de Hora Válido", j.epErro.GetError(j.txthoraincluir))
        j.txthoraincluir.Text = "08:00"
        j.txthoraincluir02.Text = "" : j.Txthoraincluir3.Text = "" : j.Txthoraincluir4.Text = ""
        ' A second 08:00 punch raises a duplicate warning as the second dialog. Answering Yes
        ' saves it anyway with the default motive. Index 10 is the motive of the second six-string
        ' record (6 + 4).
        Using m As New Modais(DialogResult.Yes)
            j.cmdincluir.PerformClick()
            Assert.StartsWith("ATENÇÃO: Já existe marcação para este funcionário", m.Textos(1))
        End Using
        Assert.Equal("1:Motivo não informado", New Dadosinseridos().Retornalistainseridosporfuncionario("1", 2, conexao)(10))

        j.cmddesconsiderar.PerformClick()
        j.cmddesconsideraponto.PerformClick()
        ' Discarding needs a selected punch. The manual mode needs a typed hour and a motive, and
        ' each missing value is reported on its own control.
        Assert.Equal("Selecione Marcação a ser Desconsiderada na lista", j.epErro.GetError(j.listadesconsiderar))
        j.cmdmanual.PerformClick()
        j.txtdesconsidera.Text = "08:00"
        j.cmddesconsideraponto.PerformClick()
        Assert.Equal("Digite o Motivo pelo qual deseja DESCONSIDERAR a Marcação", j.epErro.GetError(j.combomotivodesconsidera))
        j.combomotivodesconsidera.Text = "DUPLICADA"
        ' The second discard of 08:00 is refused, so the table ends with a single seven-string
        ' record.
        Using m As New Modais(DialogResult.Yes)
            j.cmddesconsideraponto.PerformClick()
            j.cmddesconsiderar.PerformClick()
            j.cmdmanual.PerformClick()
            j.txtdesconsidera.Text = "08:00"
            j.cmddesconsideraponto.PerformClick()
            Assert.Equal("Esta Marcação ja Foi Desconsiderada!", Split(m.Textos.Last, vbCr)(0))
        End Using
        Assert.Equal(7, New Dadosdesconsiderados().Retornalistadesconsideradosporfuncionario("1", 2, conexao).Count)
    End Sub

    <Fact>
    Public Sub Justificativa_CamposInvalidosENavegacao()
        Base()
        Principal.JanelaFerramentasdoPonto("", 2)
        Dim j = Janela()
        ' Saving with no employee, then with an invalid date such as 31/02/2024, and excluding an
        ' unsaved record are each refused. Going back with no records only reports it in the
        ' status bar.
        j.CmdSalvar.PerformClick()
        Assert.Equal("Selecione um Funcionário Válido", Principal.StatusServidor.Text)
        j.txtcodfuncionario2.Text = "1"
        j.txtdataapresentacao.Text = "31/02/2024"
        j.CmdSalvar.PerformClick()
        Assert.Equal("Data Inválida!", j.epErro.GetError(j.txtdataapresentacao))
        j.CmdExcluir.PerformClick()
        Assert.Equal("Não é possível excluir novo cadastro!", j.epErro.GetError(j.lblcodigo))
        j.CmdVoltaapresentacao.PerformClick()
        Assert.Equal("Cadastros de Justificativa Não Localizados!", Principal.StatusServidor.Text)
        Assert.Empty(Apresentacoes())

        ' Two records are saved, codes 1 and 2. Going back from a new form loads the last one, and
        ' going forward from code 2 stays on 2 and reports the last record.
        For Each dia In {"01/03/2024", "02/03/2024"}
            j.txtcodfuncionario2.Text = "1"
            j.Txtmotivo.Text = "FALTA " & dia
            j.txtdataapresentacao.Text = dia
            j.CmdSalvar.PerformClick()
        Next
        j.CmdVoltaapresentacao.PerformClick()
        Assert.Equal({"2", "FALTA 02/03/2024"}, {j.lblcodigo.Text, j.Txtmotivo.Text})
        j.CmdVoltaapresentacao.PerformClick()
        Assert.Equal({"1", "FALTA 01/03/2024"}, {j.lblcodigo.Text, j.Txtmotivo.Text})
        j.Cmdavancaapresentacao.PerformClick()
        Assert.Equal("2", j.lblcodigo.Text)
        j.Cmdavancaapresentacao.PerformClick()
        Assert.Equal({"2", "Último Registro!"}, {j.lblcodigo.Text, Principal.StatusServidor.Text})
    End Sub

    <Fact>
    Public Sub BancoDeHoras_FuncionarioEEventoInvalidos()
        Base()
        Principal.JanelaFerramentasdoPonto("", 3)
        Dim j = Janela()
        ' Analysis without an employee, or with an unknown one, is refused on the code field. The
        ' unknown code also shows placeholder text and disables TabBancodehoras.
        j.Cmdanalisar.PerformClick()
        Assert.Equal("Selecione um funcionário cadastrado", j.epErro.GetError(j.Txtcodfuncionario3))
        j.Txtcodfuncionario3.Text = "99"
        Assert.Equal({"SELECIONE UM FUNCIONÁRIO", "00/00/0000"}, {j.Txtnomefuncionario3.Text, j.Lbldataadmissao.Text})
        Assert.False(j.TabBancodehoras.Enabled)
        j.Cmdanalisar.PerformClick()
        Assert.Equal("Selecione um funcionário cadastrado", j.epErro.GetError(j.Txtcodfuncionario3))
        ' Uma análise que termina em erro (a do código "01"): o erro vai à barra e a tela não fica presa.
        j.Txtcodfuncionario3.Text = "01"
        j.Cmdanalisar.PerformClick()
        Assert.StartsWith("ERRO", Principal.StatusServidor.Text)
        Assert.Equal({False, True}, {j.CarbonCarregando1.Visible, j.TabFerramentas.Enabled})
        j.Txtcodfuncionario3.Text = "1"
        ' Employee 1 has no start event, so the form falls back to the registration date written
        ' by Base().
        Assert.Equal({"ANA", "01/01/2024", "* Utilizando data de cadastro do funcionário"}, {j.Txtnomefuncionario3.Text, j.Lbldataadmissao.Text, j.Lblutilizandodatacadastro.Text})
        j.txtcodeventoabre.Text = "7"
        ' An unknown event number is only reported. An invalid event date is rejected, so the
        ' employee still has no events.
        j.Cmdabreevento.PerformClick()
        Assert.Equal("Não foi possível Localizar evento de banco de horas com o código:7", Principal.StatusServidor.Text)
        j.Cmdinserenovoevento.PerformClick()
        j.TxtDatadoevento.Text = "31/02/2024"
        j.cmdincluibancodehoras.PerformClick()
        Assert.Equal("Data Inválida!", j.epErro.GetError(j.TxtDatadoevento))
        Assert.Empty(Eventos("1"))
    End Sub

End Class
