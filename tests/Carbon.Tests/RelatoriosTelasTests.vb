Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' Os relatórios (FrmJanelaRelatoriosFuncionarios, FrmRelatorioJornada e frmfolhaderelatorio) abertos pelo
''' menu Relatórios ou pela barra de ferramentas de FrmTelaPrincipal, como o usuário logado os abre.
''' </summary>
Public Class RelatoriosTelasTests
    Implements IDisposable

    ''' <summary>
    ''' Filled by Base from Sessao.Entrar and passed to every data call and to the SMTP and SQL
    ''' helpers.
    ''' </summary>
    Private conexao As String
    ''' <summary>
    ''' Running count of inserted marks, used as each mark's identifier so every insert gets a
    ''' distinct one. Marca and the manual insert in the adjustments test both increment it.
    ''' </summary>
    Private marcacoes As Integer
    ''' <summary>
    ''' The Action returned when the instance is built runs last in Dispose, after the temporary
    ''' files and folder are gone.
    ''' </summary>
    Private ReadOnly restaura As Action = GuardaPasta()
    ''' <summary>
    ''' Cleanup actions handed to ServidorSmtp; Dispose runs each of them in order.
    ''' </summary>
    Private ReadOnly limpezas As New List(Of Action)
    ''' <summary>
    ''' A unique folder name under the temp directory. Tests also build sibling files from it, such
    ''' as pasta &amp; ".pdf" and pasta &amp; ".txt", which Dispose removes by prefix.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Empresa 1; a escala 1 de março de 2024 (CH 0001, 08-12 13-17, nos dias úteis; folga nos fins de semana);
    ''' ANA (1, setor PRODUCAO, cargo COSTUREIRA) e BRUNO (2) nela; as marcações de ANA em 04 e 05/03; BRUNO de
    ''' licença em 06 e 07/03.
    ''' </summary>
    Private Sub Base()
        Directory.CreateDirectory(pasta)
        conexao = Sessao.Entrar()
        ' Schedule code 1 is CH "0001". The day fields filled below use "0001" to point at it and
        ' "0000" for days off.
        Assert.Equal("1", New Dadoshorarios().Gravarhorario(New Dadoshorarios.horariosObj With {.codigo = 1, .CH = "0001", .entrada01 = "08:00", .saida01 = "12:00", .entrada02 = "13:00", .saida02 = "17:00"}, 2, conexao))
        ' codigogerado is asserted nowhere; it is simply the month, year and schedule number
        ' written side by side.
        Dim escala As New Dadoscargapormes.cargapormesObj With {.mes = "3", .ano = "2024", .cargahoraria = 1, .codigogerado = "0320241"}
        For dia = 1 To 31
            Dim semana As DayOfWeek = New Date(2024, 3, dia).DayOfWeek
            ' Reflection sets the public fields d01 to d31 by name. For example, 2 March 2024 is a
            ' Saturday, so d02 = "0000", while 4 March is a Monday, so d04 = "0001". Days 30 and
            ' 31 exist in March, so no field name is skipped.
            escala.GetType().GetField("d" & Format(dia, "00")).SetValue(escala, If(semana = DayOfWeek.Saturday Or semana = DayOfWeek.Sunday, "0000", "0001"))
        Next
        ' Only the numeric form of the returned string is checked, not its value.
        Assert.True(IsNumeric(New Dadoscargapormes().Gravarcargaporms(escala, 2, conexao)))
        Dim funcionarios As New Dadosfuncionarios
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1", .cargahoraria = "1", .setor = "PRODUCAO", .cargo = "COSTUREIRA"}, 2, conexao)
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 2, .nome = "BRUNO", .codempresa = "1", .cargahoraria = "1"}, 2, conexao)
        Marca(1, "04/03/2024", "08:00", "12:00", "13:00", "17:30")
        Marca(1, "05/03/2024", "08:00", "12:00", "13:00", "17:00")
        ' Leave dates are ddMMyyyy without separators. This record covers 6 and 7 March for
        ' employee 2, with tipo "1".
        Assert.Equal("1", New Dadosferias().Gravarferias(New Dadosferias.feriasObj With {.codigo = 1, .codfuncionario = "2", .inicio = "06032024", .fim = "07032024", .tipo = "1"}, 2, conexao, "1", "Gestor"))
        ' The main form must be visible before its menu items and toolbar buttons are clicked,
        ' because they open MDI children of it.
        Principal.Show()
    End Sub

    Private Sub Marca(funcionario As Integer, data As String, ParamArray horas() As String)
        For Each hora In horas
            marcacoes += 1
            ' The justification is empty and the origin is "2". The manual-adjustment test uses
            ' "4" and a reason so that only its mark appears in that report.
            Assert.True(New Dadosinseridos().GravarPontoInserido(1, data, hora, CStr(marcacoes), CStr(funcionario), "", "2", 2, conexao))
        Next
    End Sub

    Private Function Janela(Of T As Form)() As T
        ' Last picks the most recently opened child of that type. It throws if the click opened
        ' none.
        Return Principal.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' The day and year are set as text, but the month is set by index (March gives SelectedIndex
    ''' 2). So the month combo must list the twelve months in order.
    ''' </summary>
    Private Shared Sub Data(dia As ComboBox, mes As ComboBox, ano As ComboBox, valor As Date)
        dia.Text = Format(valor, "dd")
        mes.SelectedIndex = valor.Month - 1
        ano.Text = CStr(valor.Year)
    End Sub

    Private Shared Function Linhas(lista As ListView, ParamArray colunas() As Integer) As List(Of String)
        ' Index 0 is the item's own text, and higher indexes are subitems. Each row's chosen
        ' columns are joined with single spaces, so the expected strings below concatenate the
        ' columns in the order given.
        Return lista.Items.Cast(Of ListViewItem).Select(Function(item) String.Join(" ", colunas.Select(Function(c) item.SubItems(c).Text))).ToList
    End Function

    ''' <summary>
    ''' Abre no navegador o que a ação manda abrir. Não há navegador aqui, e o Mono 6.8 não abre um documento
    ''' (acha o xdg-open e desiste): Process.Start lança Win32Exception depois de o arquivo estar escrito, e o
    ''' arquivo é o resultado.
    ''' </summary>
    Private Shared Sub Navegador(acao As Action)
        ' Only a Win32Exception whose stack trace mentions Process.Start is swallowed. Any other
        ' failure of the action still fails the test.
        Try
            acao()
        Catch ex As System.ComponentModel.Win32Exception When ex.StackTrace.Contains("Process.Start")
        End Try
    End Sub

    ''' <summary>
    ''' Responde às janelas modais enquanto vive: num diálogo de arquivo ou de pasta escolhe o caminho dado e
    ''' confirma; nas outras (MsgBox, InputBox, impressão) dá a resposta e o texto digitado, e guarda o texto.
    ''' </summary>
    Private Class Dialogos
        Implements IDisposable

        Public ReadOnly Textos As New List(Of String)
        Private ReadOnly caminho As String
        Private ReadOnly resposta As DialogResult
        Private ReadOnly digitado As String
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread even while a modal dialog runs its own
        ''' message loop. That is what lets it answer dialogs opened by a blocking PerformClick.
        ''' </summary>
        Private WithEvents Relogio As New Timer With {.Interval = 50}

        Public Sub New(caminho As String, Optional resposta As DialogResult = DialogResult.OK, Optional digitado As String = "")
            Me.caminho = caminho
            Me.resposta = resposta
            Me.digitado = digitado
            Relogio.Start()
        End Sub

        ''' <summary>
        ''' The walk up BaseType is needed because GetField with NonPublic and Instance does not
        ''' return private fields declared on a base class. Returns Nothing when no type in the
        ''' chain has the field.
        ''' </summary>
        Public Shared Function Campo(objeto As Object, nome As String) As Object
            Dim tipo As Type = objeto.GetType()
            Do While tipo IsNot Nothing
                Dim achado As FieldInfo = tipo.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance)
                If achado IsNot Nothing Then Return achado.GetValue(objeto)
                tipo = tipo.BaseType
            Loop
            Return Nothing
        End Function

        Private Sub Relogio_Tick(sender As Object, e As EventArgs) Handles Relogio.Tick
            ' ToList snapshots OpenForms, because setting DialogResult closes the form and changes
            ' the collection during enumeration.
            For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
                ' A janela de andamento da impressão fecha sozinha.
                If Not janela.Modal OrElse janela.IsDisposed OrElse janela.GetType().Name = "PrintingDialog" Then Continue For
                ' The form's private owner field identifies the component that opened it. This is
                ' how a file or folder dialog is told apart from a message box or input box.
                Dim dono As Object = Campo(janela, "owner")
                If TypeOf dono Is FileDialog Then
                    ' O nome escolhido, e o fechamento que não desfaz a escolha (como o botão Abrir/Salvar).
                    DirectCast(dono, FileDialog).FileName = caminho
                    GetType(FileDialog).GetField("disable_form_closed_event", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(dono, True)
                    janela.DialogResult = DialogResult.OK
                ElseIf TypeOf dono Is FolderBrowserDialog Then
                    DirectCast(dono, FolderBrowserDialog).SelectedPath = caminho
                    janela.DialogResult = DialogResult.OK
                Else
                    ' The message box text comes from its private msgbox_text field when present;
                    ' otherwise the window title is recorded.
                    Textos.Add(If(CStr(Campo(janela, "msgbox_text")), janela.Text))
                    For Each caixa In janela.Controls.OfType(Of TextBox)()
                        caixa.Text = digitado
                    Next
                    ' The same answer is given to every other modal form still open. A test that
                    ' expects several prompts therefore gets the same reply and typed text for
                    ' each.
                    janela.DialogResult = resposta
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Relogio.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' The order matters. Open report windows and the default folha instance close first, the
    ''' module flags return to the values given here so later tests start alike, and then the SMTP
    ''' cleanups run and the temporary files are removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        FechaJanelas()
        Global.Carbon.My.MyProject.Forms.frmfolhaderelatorio.Close()
        impressaomodosimples = True
        ajustenoturnoiniciado = False
        For Each limpeza In limpezas
            limpeza()
        Next
        ' Files such as <guid>.pdf and <guid>.txt sit beside the folder in the temp directory, not
        ' inside it, so a prefix pattern on the folder's name finds them.
        For Each novo In Directory.GetFiles(Path.GetTempPath(), Path.GetFileName(pasta) & "*")
            File.Delete(novo)
        Next
        If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        restaura()
    End Sub

    Private Function Espelho() As FrmJanelaRelatoriosFuncionarios
        Principal.Cmrelatoriodeponto.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        ' Start 4 March and end 8 March 2024, Monday to Friday, give five working days of the
        ' 08-12 13-17 schedule.
        Data(relatorios.combodia0, relatorios.combomes0, relatorios.comboano0, #3/4/2024#)
        Data(relatorios.combodia1, relatorios.combomes1, relatorios.comboano1, #3/8/2024#)
        Return relatorios
    End Function

    <Fact>
    Public Sub Espelho_NoNavegadorComAsOpcoesQueAAbaGuarda()
        Base()
        ' Os dados do funcionário que o espelho mostra vêm das opções 8024 (setor) e 183 (cargo) que as configurações gravam.
        Configuracoes.Gravar_opcao_padrao("8024", True, App_Path)
        Configuracoes.Gravar_opcao_padrao("183", False, App_Path)
        Dim relatorios = Espelho()
        ' Only employee 1 is checked, which is why the second employee is absent from the HTML
        ' below.
        relatorios.listafuncionarios.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "1").Checked = True
        relatorios.chksomadiaria.Checked = True
        relatorios.chkexibech.Checked = False
        Navegador(AddressOf relatorios.cmdvisuallizatela.PerformClick)

        ' The literal name joins each date's day, month and year without zero padding. So 4/3/2024
        ' and 8/3/2024 give 432024_832024.
        Dim html As String = File.ReadAllText(App_Path() & "relatorioconvencional432024_832024.html")
        Assert.Contains("Funcionário: 1 - ANA", html)
        ' The row shows date, weekday, the four marks, the scheduled 08:00 and the worked 08:30.
        ' That is 4:00 in the morning plus 4:30 from 13:00 to 17:30.
        Assert.Contains("<td>04/03/2024</td><td>Seg</td><td>08:00</td><td>12:00</td><td>13:00</td><td>17:30</td><td>08:00</td><td>08:30</td>", html)
        Assert.Contains("Setor: PRODUCAO", html)
        Assert.DoesNotContain("Cargo:", html)
        Assert.DoesNotContain("BRUNO", html)
        relatorios.Close()

        ' A aba volta com as opções da última emissão.
        Dim outra = Espelho()
        Assert.True(outra.chksomadiaria.Checked)
        Assert.False(outra.chkexibech.Checked)
    End Sub

    <Fact>
    Public Sub Espelho_UmPdfPorFuncionarioNaPastaEscolhida()
        Base()
        Dim relatorios = Espelho()
        relatorios.chkselecionatodos.Checked = True
        ' Any folder browser that the export opens is answered with pasta, so the PDFs land in the
        ' temporary folder that Dispose deletes.
        Using New Dialogos(pasta)
            Navegador(AddressOf relatorios.cmdgeraimprime.PerformClick)
        End Using
        ' O nome como o programa o monta: a pasta, "\", o nome sem espaços, o código e as duas datas.
        For Each pdf In {pasta & "\ANA10403202408032024.pdf", pasta & "\BRUNO20403202408032024.pdf"}
            Dim texto As String = File.ReadAllText(pdf)
            Assert.StartsWith("%PDF", texto)
            Assert.Contains("ESPELHO DE PONTO", texto)
        Next
    End Sub

    <Fact>
    Public Sub Espelho_ImpressoDiretoSemAcentos()
        Base()
        Dim relatorios = Espelho()
        relatorios.listafuncionarios.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "1").Checked = True
        ' As cópias antigas são apagadas da pasta do programa sem aviso.
        Using modais As New Modais()
            ' No modal message may appear; an empty Textos list proves the click asked nothing.
            relatorios.CmdEnviaImpressao.PerformClick()
            Assert.Empty(modais.Textos)
        End Using
        ' A cópia que vai para o PrintHtml.exe (que não vem com o programa), sem acentos.
        Dim impresso As String = Directory.GetFiles(Path.GetDirectoryName(App_Path() & "x"), "*printtmp*.html").Single()
        Assert.Contains("Funcionario: 1 - ANA", File.ReadAllText(impresso))
        Assert.Equal("Arquivo Impresso com Sucesso!", Principal.StatusServidor.Text)
    End Sub

    <Fact>
    Public Sub Geral_MarcacoesDoPeriodoImpressasEAjusteDoDiaMarcado()
        Base()
        ' This menu item opens the same form type, driven here through its third and fourth date
        ' combo sets for 4 to 6 March.
        Principal.ToolStripMenuItem12.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        Data(relatorios.combodia2, relatorios.combomes2, relatorios.comboano2, #3/4/2024#)
        Data(relatorios.combodia3, relatorios.combomes3, relatorios.comboano3, #3/6/2024#)
        relatorios.Cmdatualizarinformacoes.PerformClick()
        ' Each weekday gives one row per employee. Employee 1 has no marks on 06/03, so that row
        ' shows FALTA. Employee 2 is on leave that day, so it shows LICENC, and has no marks on 04
        ' and 05, so those rows show FALTA. The last column totals the day, for example 08:30 on
        ' 04/03.
        Assert.Equal({"04/03/2024 1 ANA 08:00 12:00 13:00 17:30 08:30",
                      "04/03/2024 2 BRUNO FALTA FALTA FALTA FALTA 00:00",
                      "05/03/2024 1 ANA 08:00 12:00 13:00 17:00 08:00",
                      "05/03/2024 2 BRUNO FALTA FALTA FALTA FALTA 00:00",
                      "06/03/2024 1 ANA FALTA FALTA FALTA FALTA 00:00",
                      "06/03/2024 2 BRUNO LICENC LICENC LICENC LICENC 00:00"}, Linhas(relatorios.ListaFuncionariosgeral, 1, 3, 4, 5, 6, 7, 8, 11))

        ' The file name spells the report title without spaces and joins the unpadded dates
        ' 4/3/2024 and 6/3/2024.
        Navegador(AddressOf relatorios.cmdimprimerelatoriogeral.PerformClick)
        Assert.Contains("LICENC", File.ReadAllText(App_Path() & "RelatórioGeraldeMarcaçõesdePonto432024_632024.html"))

        ' Row 2 is employee 1 on 05/03 in the expected order above, so the adjustment window must
        ' open on that employee and date.
        relatorios.ListaFuncionariosgeral.Items(2).Selected = True
        Clica(relatorios.ListaFuncionariosgeral)
        relatorios.CmdAjustaPonto.PerformClick()
        Dim ajuste = Janela(Of FrmFerramentasdoPonto)()
        Assert.Equal(1, ajuste.TabFerramentas.SelectedIndex)
        Assert.Equal("1", ajuste.txtcodfuncionario.Text)
        Assert.Equal("05/03/2024", ajuste.lbldata.Text)

        ' Com todas as empresas na lista entra CARLA, da empresa 2; um feriado no sábado de folga ocupa só as seis colunas.
        Call New Dadosempresas().Gravarempresas(New Dadosempresas.empresasObj With {.codigo = 2, .razaosocial = "FILIAL"}, 2, conexao)
        ' With the second company added, the list for 9 March 2024 includes a third employee. That
        ' Saturday is a day off, so each row shows schedule code 0000.
        Call New Dadosfuncionarios().Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 3, .nome = "CARLA", .codempresa = "2", .cargahoraria = "1"}, 2, conexao)
        Assert.Equal("1", New Dadosferiados().Gravarferiado(New Dadosferiados.feriadosObj With {.codigo = 1, .data = "09032024", .motivo = "FESTA"}, 2, conexao))
        Data(relatorios.combodia2, relatorios.combomes2, relatorios.comboano2, #3/9/2024#)
        Data(relatorios.combodia3, relatorios.combomes3, relatorios.comboano3, #3/9/2024#)
        relatorios.Cmdatualizarinformacoes.PerformClick()
        ' Only six columns are read because the holiday row fills fewer of them than an ordinary
        ' day.
        Assert.Equal({"1 FERIADO FERIADO 00:00 1 0000", "2 FERIADO FERIADO 00:00 1 0000", "3 FERIADO FERIADO 00:00 2 0000"}, Linhas(relatorios.ListaFuncionariosgeral, 3, 5, 10, 11, 12, 13))
    End Sub

    <Fact>
    Public Sub Ferias_DoPeriodoImpressasEAbertasNoCadastro()
        Base()
        Principal.Mnurrelatorioferias.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        Data(relatorios.Combodia4, relatorios.combomes4, relatorios.comboano4, #3/1/2024#)
        Data(relatorios.Combodia5, relatorios.combomes5, relatorios.comboano5, #3/31/2024#)
        relatorios.cmdabreferias.PerformClick()
        ' The single leave record falls inside 1 to 31 March, and tipo "1" is displayed as
        ' Licença.
        Assert.Equal({"1 2 BRUNO 06/03/2024 07/03/2024 Licença"}, Linhas(relatorios.listaferias, 1, 2, 3, 4, 5, 6))
        Navegador(AddressOf relatorios.cmdimprimerelatorioferias.PerformClick)
        Assert.Contains("BRUNO", File.ReadAllText(App_Path() & "RelatóriodeFériasLicençasporPeríodo132024_3132024.html"))

        relatorios.listaferias.Items(0).Selected = True
        ' Double-clicking the leave row opens an FrmCadCargaHoraria child, which is what the
        ' assertion looks for.
        Clica(relatorios.listaferias, duplo:=True)
        Assert.NotEmpty(Principal.MdiChildren.OfType(Of FrmCadCargaHoraria)())
    End Sub

    <Fact>
    Public Sub Dados_DosFuncionariosComOsCamposEscolhidos()
        Base()
        Principal.DadosDeFuncionáriosToolStripMenuItem.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        ' The option and checkbox choices decide which fields the report prints. The assertions
        ' check that cargo and setor appear and that no Endereço label is printed.
        relatorios.Optopcaorelatoriodados0.Checked = True
        relatorios.chkopcaodados13.Checked = True
        relatorios.chkopcaodados6.Checked = True
        relatorios.chkopcaodados1.Checked = False
        Navegador(AddressOf relatorios.Cmdrelatoriodedados.PerformClick)
        Dim html As String = File.ReadAllText(App_Path() & "RelatóriodeDadosdeFuncionários.html")
        Assert.Contains("Cargo: COSTUREIRA<br>", html)
        Assert.Contains("Setor: PRODUCAO<br>", html)
        Assert.DoesNotContain("Endereço", html)
        Assert.Contains("Nome:BRUNO", html)
        ' The count is printed with two digits, so the two registered employees give 02.
        Assert.Contains("Total de Registros: 02", html)

        ' Com a escala do mês e o ano em branco, os dias saem pela escala do ano corrente.
        Dim escala As New Dadoscargapormes.cargapormesObj With {.mes = CStr(Now.Month), .ano = CStr(Now.Year), .cargahoraria = 1, .codigogerado = Format(Now, "MMyyyy") & "1"}
        ' Every day of the current month is set to schedule "0001", weekends included, so the code
        ' appears regardless of the day the test runs.
        For dia = 1 To 31
            escala.GetType().GetField("d" & Format(dia, "00")).SetValue(escala, "0001")
        Next
        Assert.True(IsNumeric(New Dadoscargapormes().Gravarcargaporms(escala, 2, conexao)))
        relatorios.Chkincluiturnoscargahoraria.Checked = True
        relatorios.ComboAno.Text = ""
        Navegador(AddressOf relatorios.Cmdrelatoriodedados.PerformClick)
        html = File.ReadAllText(App_Path() & "RelatóriodeDadosdeFuncionários.html")
        ' The schedule code is printed between non-breaking spaces for each day.
        Assert.Contains("&nbsp;&nbsp;0001&nbsp;&nbsp;", html)
        Assert.DoesNotContain("SELECIONADO", html)
    End Sub

    <Fact>
    Public Sub Ajustes_AsMarcacoesManuaisDoPeriodo()
        Base()
        marcacoes += 1
        ' A manual mark for employee 1 on 06/03, with the reason and origin "4", is the row that
        ' the adjustments report must list.
        Assert.True(New Dadosinseridos().GravarPontoInserido(1, "06/03/2024", "08:00", CStr(marcacoes), "1", "1:ESQUECEU O CRACHA", "4", 2, conexao))
        ' As senhas iniciais que CriarUsuariosIniciaisMySql grava não se decifram; trocadas, a lista dos usuários se lê.
        For Each usuario In {"1", "2"}
            Assert.Equal("1", New Dadosusuarios().AlteraSenhaUsuario(usuario, "123", 2, conexao))
        Next
        Principal.MnuRelatorioMarcacoesAjustadas.PerformClick()
        Dim relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        Data(relatorios.Combodia6, relatorios.ComboMes6, relatorios.ComboAno6, #3/1/2024#)
        Data(relatorios.Combodia7, relatorios.Combomes7, relatorios.Comboano7, #3/31/2024#)
        relatorios.CmdAnalisaDadosPontoManual.PerformClick()
        ' User 1 is shown as "Gestor (Senha Inicial: 123)" after the password change above.
        Assert.Equal({"1 Gestor (Senha Inicial: 123) 06/03/2024 08:00 1 ANA 1:ESQUECEU O CRACHA 4 INSERIDA MANUALMENTE"}, Linhas(relatorios.listainseridos, 1, 2, 3, 4, 5, 6, 7, 8, 9))
        Navegador(AddressOf relatorios.Button4.PerformClick)
        Assert.Contains("ESQUECEU", File.ReadAllText(App_Path() & "RelatóriodeAjustedePonto132024_3132024.html"))
    End Sub

    Private Function Jornada() As FrmRelatorioJornada
        Principal.MnuRelatorioJornada.PerformClick()
        Dim analise = Janela(Of FrmRelatorioJornada)()
        Data(analise.combodia6, analise.combomes6, analise.comboano6, #3/4/2024#)
        Data(analise.combodia7, analise.combomes7, analise.comboano7, #3/8/2024#)
        Return analise
    End Function

    <Fact>
    Public Sub Jornada_OPeriodoDeUmFuncionarioEAjusteDoDiaMarcado()
        Base()
        Dim analise = Jornada()
        ' Typing the code fills the name box immediately, before any analysis runs.
        analise.txtcodfuncionario2.Text = "1"
        Assert.Equal("ANA", analise.txtnomefuncionario2.Text)
        analise.cmdanalisaperiodo.PerformClick()
        ' There is one row per pair of marks, holding the date, the pair's duration and the
        ' schedule code. For example, 13:00 to 17:30 on 04/03 gives 04:30.
        Assert.Equal({"04/03/2024 04:00 0001", "04/03/2024 04:30 0001", "05/03/2024 04:00 0001", "05/03/2024 04:00 0001"}, Linhas(analise.listaresumo, 2, 3, 5))
        ' Trabalhado, a trabalhar, devedoras, dias e tempo em falta (06, 07 e 08/03).
        Assert.Equal({"16:30:00", "40:00:00", "23:30:00", "03", "24:00:00"},
                     {analise.lbltotaltrabalhado.Text, analise.lbltempoasertrabalhado.Text, analise.lbltotalhorasdevedoras.Text, analise.lbldiasemfalta.Text, analise.lbltempodiafalta.Text})

        analise.tabdetalhes.SelectedIndex = 0
        ' Index 4 lands on 05/03 because 04/03 contributes four marks before it. That is the date
        ' the adjustment window must show.
        analise.listahorasmarcadas.Items(4).Selected = True
        analise.cmdajustadata.PerformClick()
        Dim ajuste = Janela(Of FrmFerramentasdoPonto)()
        Assert.Equal("1", ajuste.txtcodfuncionario.Text)
        Assert.Equal("05/03/2024", ajuste.lbldata.Text)
    End Sub

    ''' <summary>A prévia desenhada, como o usuário a vê antes de clicar nos botões da folha.</summary>
    Private Shared Sub DepoisDaPrevia(folha As frmfolhaderelatorio)
        folha.PrintPreviewControl1.Refresh()
        ' Refresh queues the page rendering and DoEvents lets it run. Without it, page_infos may
        ' not yet hold the drawn pages that ComLogomarca reads.
        Application.DoEvents()
    End Sub

    ''' <summary>A logomarca da empresa 1 (a foto tipo 3, toda vermelha), que a opção 10 manda imprimir.</summary>
    Private Sub Logomarca()
        Dim arquivo As String = Path.Combine(pasta, "logo.png")
        Using imagem As New Drawing.Bitmap(50, 50)
            Drawing.Graphics.FromImage(imagem).Clear(Drawing.Color.Red)
            imagem.Save(arquivo, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The red image is stored for company 1 as photo type 3, which the report header draws
        ' when option 10 is on.
        Assert.True(New DadosFotos().Gravarfotos("3", "1", arquivo, 2, conexao))
        Configuracoes.Gravar_opcao_padrao("10", True, App_Path)
    End Sub

    ''' <summary>Se a primeira página da prévia da folha tem a logomarca, acima da linha do cabeçalho (y = 50).</summary>
    Private Shared Function ComLogomarca(folha As frmfolhaderelatorio) As Boolean
        ' The rendered pages are kept in the preview control's private page_infos field. Campo is
        ' used because the field may be declared on a base type.
        Dim paginas = DirectCast(Dialogos.Campo(folha.PrintPreviewControl1, "page_infos"), Drawing.Printing.PreviewPageInfo())
        Dim imagem = DirectCast(paginas(0).Image, Drawing.Bitmap)
        ' Rows 0 to 49 of the first page are scanned across its full width, and any exact red
        ' pixel counts. Text or lines drawn below y = 50 cannot produce a match.
        Return Enumerable.Range(0, 50).Any(Function(y) Enumerable.Range(0, imagem.Width).Any(Function(x) imagem.GetPixel(x, y).ToArgb() = Drawing.Color.Red.ToArgb()))
    End Function

    <Fact>
    Public Sub Jornada_DetalhadoNaFolhaVisualizadoImpressoESalvoEmArquivo()
        Base()
        Logomarca()
        ' O setor de ANA, pela opção 8024 (setor), não pela 183 (cargo).
        Configuracoes.Gravar_opcao_padrao("8024", True, App_Path)
        Configuracoes.Gravar_opcao_padrao("183", False, App_Path)
        Dim analise = Jornada()
        analise.txtcodfuncionario2.Text = "1"
        analise.cmdanalisaperiodo.PerformClick()
        analise.cmdimprimenoturno.PerformClick()
        Dim folha = Global.Carbon.My.MyProject.Forms.frmfolhaderelatorio
        Assert.True(folha.Visible)
        ' The document name ends with the analysed employee's code in parentheses.
        Assert.Equal("Relatório Detalhado de Jornada de Trabalho (1)", folha.PrintPreviewControl1.Document.DocumentName)
        DepoisDaPrevia(folha)
        Assert.True(ComLogomarca(folha))

        ' Visualizar: a janela de prévia mostra as páginas do relatório; fechada, volta-se à folha.
        Dim paginas As Integer = -1
        ' The preview dialog is modal, so PerformClick blocks until it closes. The timer ticks
        ' inside that modal loop, records the page count and closes the dialog. Stop runs first so
        ' that no further tick repeats the work. If no preview ever appears, paginas stays -1 and
        ' the assertion fails.
        Using olha As New Timer With {.Interval = 50}
            AddHandler olha.Tick, Sub()
                                      Dim previa = Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault()
                                      If previa Is Nothing Then Return
                                      olha.Stop()
                                      previa.PrintPreviewControl.Refresh()
                                      paginas = CType(Dialogos.Campo(previa.PrintPreviewControl, "page_infos"), Array).Length
                                      previa.Close()
                                  End Sub
            olha.Start()
            folha.cmdvisualizar.PerformClick()
        End Using
        Assert.True(paginas > 0)
        Assert.True(folha.Visible)

        Dim novos = NovosPdfs()
        ' The same path answers both the print dialog and the save-to-file dialog that printing
        ' and saving open while this object lives.
        Using New Dialogos(pasta & ".pdf")
            DepoisDaPrevia(folha)
            folha.cmdimprimir.PerformClick()
            ' The printed output is identified by its text, read through pdftotext, among the PDFs
            ' that appeared after the snapshot.
            Assert.True(Espera(Function() novos().Any(Function(pdf) TextoDoPdf(pdf).Contains("Setor: PRODUCAO")), 60))
            folha.cmdsalvar.PerformClick()
        End Using
        ' Impresso em arquivo, o relatório sai em PostScript, seja qual for o nome.
        Assert.StartsWith("%!PS", File.ReadAllText(pasta & ".pdf"))
        ' Depois de salvo em arquivo, imprimir vai de novo à impressora.
        novos = NovosPdfs()
        ' The same path is offered again, but printing after a save must still produce a new
        ' printer PDF rather than another file.
        Using New Dialogos(pasta & ".pdf")
            folha.cmdimprimir.PerformClick()
            Assert.True(Espera(Function() novos().Any(Function(pdf) TextoDoPdf(pdf).Contains("Setor: PRODUCAO")), 60))
        End Using
        ' Cancelado o diálogo de salvar, nada é impresso em arquivo.
        Dim impressas As Integer = 0
        ' PrintPage events are counted so that a cancelled save can be shown to render no pages at
        ' all.
        AddHandler folha.PrintPreviewControl1.Document.PrintPage, Sub() impressas += 1
        ' Modais answers every modal form with Cancel, including the save dialog, so nothing is
        ' handed to the printer.
        Using New Modais(DialogResult.Cancel)
            folha.cmdsalvar.PerformClick()
        End Using
        Assert.Equal(0, impressas)
    End Sub

    <Fact>
    Public Sub Folha_ZoomEdicaoEEmailDoTexto()
        Base()
        Dim analise = Jornada()
        analise.txtcodfuncionario2.Text = "1"
        analise.cmdanalisaperiodo.PerformClick()
        analise.cmdimprimenoturno.PerformClick()
        Dim folha = Global.Carbon.My.MyProject.Forms.frmfolhaderelatorio
        Dim zoom As Double = folha.PrintPreviewControl1.Zoom
        folha.cmdnavega0.PerformClick()
        ' The first navigation button raises the zoom by exactly one.
        Assert.Equal(zoom + 1, folha.PrintPreviewControl1.Zoom)
        folha.cmdeditar.PerformClick()
        Assert.False(folha.txtrelatorio.ReadOnly)
        folha.txtrelatorio.Text = "Jornada conferida."
        ' ServidorSmtp receives limpezas, so whatever it registers there is undone in Dispose.
        Dim caixa = ServidorSmtp(limpezas)
        ' The typed text fills the input box that asks for the recipient. The message must reach
        ' that recipient and carry the edited report text.
        Using respostas As New Dialogos(pasta, digitado:="gerente@empresa.teste")
            folha.cmdenviaemail.PerformClick()
            Assert.True(Espera(Function() Mensagens(caixa).Any, 10))
            Assert.Contains("To: gerente@empresa.teste", Mensagens(caixa)(0).Item1)
            Assert.Contains("Jornada conferida.", Mensagens(caixa)(0).Item2)
        End Using
    End Sub

    <Fact>
    Public Sub Folha_NoModoSimplesImprimeOTextoNumaPagina()
        Base()
        Dim folha = Global.Carbon.My.MyProject.Forms.frmfolhaderelatorio
        folha.Show()
        folha.txtrelatorio.Text = "Jornada conferida."
        ' Páginas que nada escrevem seriam pedidas sem fim: a décima encerra o trabalho.
        Dim paginas As Integer = 0
        ' If the simple-mode print kept asking for pages, this handler would stop it at the tenth.
        ' A count of 1 shows that the form ended the job after one page by itself.
        AddHandler folha.PrintDocument1.PrintPage, Sub(origem, pagina)
                                                       paginas += 1
                                                       If paginas = 10 Then pagina.HasMorePages = False
                                                   End Sub
        Dim novos = NovosPdfs()
        Using New Dialogos(pasta)
            folha.cmdimprimir.PerformClick()
        End Using
        Assert.Equal(1, paginas)
        Assert.True(Espera(Function() novos().Any(Function(pdf) TextoDoPdf(pdf).Contains("Jornada conferida.")), 60))
    End Sub

    Private Shared Function TextoDoPdf(pdf As String) As String
        ' With "-" as the output, pdftotext writes to standard output. Redirecting it requires
        ' UseShellExecute = False, and the quotes keep paths with spaces as one argument.
        Using leitor = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return leitor.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub Jornada_TodosOsFuncionariosEResumoDeHorasImpresso()
        Base()
        Dim analise = Jornada()
        analise.chkgeratodosfuncionarios.Checked = True
        ' O detalhado de cada um vai direto para a impressora escolhida.
        analise.chkgeraimpressao.Checked = True
        ' The printer combo must already hold the PDF printer, because the detailed reports go
        ' straight to it.
        Assert.Equal("PDF", analise.ComboImpressoras.Text)
        Dim novos = NovosPdfs()
        analise.cmdanalisaperiodo.PerformClick()
        ' The result of Espera is not asserted; the exact count of 2, one PDF per employee, is
        ' checked next.
        Espera(Function() novos().Length >= 2, 60)
        Assert.Equal(2, novos().Length)
        ' Para o grupo, o tempo das faltas sai do total a trabalhar (40 - 24 h): ANA faz 30 min de extras.
        Assert.Equal({"ANA 1 16:30:00 00:30:00 00:00:00 03", "BRUNO 2 00:00:00 00:00:00 16:00:00 03"}, Linhas(analise.listaresumofuncionarios, 0, 1, 2, 3, 4, 7))

        novos = NovosPdfs()
        Logomarca()
        ' The summary opens the shared folha with its own document name, replacing the detailed
        ' report.
        analise.cmdimprimeresumo.PerformClick()
        Dim folha = Global.Carbon.My.MyProject.Forms.frmfolhaderelatorio
        Assert.Equal("Resumo de Horas Trabalhadas", folha.PrintPreviewControl1.Document.DocumentName)
        Using New Dialogos(pasta)
            DepoisDaPrevia(folha)
            Assert.True(ComLogomarca(folha))
            folha.cmdimprimir.PerformClick()
        End Using
        Assert.True(Espera(Function() novos().Any, 60))
    End Sub

    <Fact>
    Public Sub Jornada_ArquivoDeEventosEnviadoAContabilidade()
        Base()
        ' The company's email3 field is the recipient of the events export, as the status text at
        ' the end confirms.
        Executa(conexao, "UPDATE empresas SET email3 = @p0 WHERE codigo = 1", "contador@escritorio.teste")
        Dim analise = Jornada()
        analise.chkgeratodosfuncionarios.Checked = True
        analise.cmdanalisaperiodo.PerformClick()
        Dim caixa = ServidorSmtp(limpezas)
        ' Yes answers the confirmation prompts, and the save dialog gets <guid>.txt beside the
        ' temp folder, which Dispose deletes through its prefix match.
        Using respostas As New Dialogos(pasta & ".txt", DialogResult.Yes)
            analise.cmdexportaarquivoeventos.PerformClick()
            Assert.True(Espera(Function() Mensagens(caixa).Any, 10))
            Dim mensagem = Mensagens(caixa)(0)
            Assert.Contains("To: contador@escritorio.teste", mensagem.Item1)
            ' The subject is Q-encoded UTF-8, so its spaces appear as =20.
            Assert.Contains("Subject: =?utf-8?Q?ARQUIVO=20DE=20EVENTOS=20POR=20PER", mensagem.Item1)
            Assert.Contains("attachment; filename=" & Path.GetFileName(pasta) & ".txt", mensagem.Item2)
        End Using
        ' Uma linha por funcionário do resumo, com os totais analisados.
        Dim eventos As String() = File.ReadAllLines(pasta & ".txt")
        Assert.StartsWith("Nome;Código;", eventos(0))
        ' Only the first four fields are compared, and the rows are sorted, so the file's row
        ' order does not matter.
        Assert.Equal({"ANA;1;16:30:00;00:30:00", "BRUNO;2;00:00:00;00:00:00"}, eventos.Skip(1).Select(Function(linha) String.Join(";", linha.Split(";"c).Take(4))).OrderBy(Function(linha) linha))
        Assert.Equal("E-mail enviado com sucesso para contabilidade! (contador@escritorio.teste)", Principal.StatusServidor.Text)
    End Sub

    <Fact>
    Public Sub EnganosDoUsuario_DitosComoOCodigoDiz()
        Base()
        Dim relatorios = Espelho()
        ' With nothing checked, the error provider marks the list and no report is built.
        relatorios.cmdvisuallizatela.PerformClick()
        Assert.Equal("Selecione ao menos 1 funcionário na lista!", relatorios.epErro.GetError(relatorios.listafuncionarios))
        ' Moving the end date to 1 March puts it before the start date of 4 March, so the error
        ' moves to the start year combo.
        Data(relatorios.combodia1, relatorios.combomes1, relatorios.comboano1, #3/1/2024#)
        relatorios.cmdvisuallizatela.PerformClick()
        Assert.Equal("Data de Início MAIOR que a data final!", relatorios.epErro.GetError(relatorios.comboano0))
        relatorios.Close()

        Principal.DadosDeFuncionáriosToolStripMenuItem.PerformClick()
        relatorios = Janela(Of FrmJanelaRelatoriosFuncionarios)()
        relatorios.Optopcaorelatoriodados2.Checked = True
        ' Code 99 is not registered, so the data report refuses it on the code box.
        relatorios.Txtcodfuncionario.Text = "99"
        relatorios.Cmdrelatoriodedados.PerformClick()
        Assert.Equal("Selecione um funcionário válido!", relatorios.epErro.GetError(relatorios.Txtcodfuncionario))

        Dim analise = Jornada()
        ' With no employee code, the analysis shows a message box. Dialogos records its text and
        ' closes it.
        Using respostas As New Dialogos(pasta)
            analise.cmdanalisaperiodo.PerformClick()
            Assert.Equal({"Selecione um funcionário válido!"}, respostas.Textos)
        End Using
        analise.txtcodfuncionario2.Text = "99"
        Assert.Equal("SELECIONE O FUNCIONÁRIO", analise.txtnomefuncionario2.Text)
        ' An unknown code is reported in the main status bar rather than through a dialog.
        analise.cmdanalisaperiodo.PerformClick()
        Assert.Equal("Dados do Funcionário indisponíveis! Verifique se o mesmo existe e está ATIVO!", Principal.StatusServidor.Text)
        ' With no mark selected in the list, the adjustment button only writes a status message.
        analise.cmdajustadata.PerformClick()
        Assert.Equal("Selecione uma marcação na Lista!", Principal.StatusServidor.Text)
    End Sub

End Class
