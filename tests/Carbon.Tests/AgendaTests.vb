Imports System.Diagnostics
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' As telas da Agenda Online (clientes, serviços, turmas, agendamentos, relatório do dia, link,
''' configurações, foto) e a janela de busca, abertas pelo menu e pela barra da agenda da janela
''' principal com a sessão de Sessao.Entrar("Agenda Online") (usuário 1 com todas as permissões).
''' </summary>
Public Class AgendaTests
    Implements IDisposable

    ' A sessão da Agenda Online com a janela principal aberta e o menu e a barra da agenda à vista,
    ' como FrmTelaPrincipal_Load deixa para esse produto
    Private Shared Function Entra() As String
        ' Sessao.Entrar returns the connection string that every direct Dados call in these tests
        ' receives, together with the 2, to seed rows and read them back.
        Dim conexao As String = Sessao.Entrar("Agenda Online")
        Principal.Show()
        Principal.MenuAgendamento.Visible = True
        Principal.BarraFerramentasAgendamentoOnline.Visible = True
        Return conexao
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so this runs once per
    ''' test. It closes every form, then pumps the message queue so the close handlers finish, and
    ''' only then clears the MySQL pools, so idle connections to the base do not pile up across
    ''' tests.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        FechaJanelas()
        Application.DoEvents()
        MySqlConnector.MySqlConnection.ClearAllPools()
    End Sub

    ''' <summary>
    ''' DoEvents comes first so that a form shown by the click just performed is already listed.
    ''' Last returns the newest form of that type, which is why a second window opened by CmdNovo is
    ''' the one returned. If no such form is open, Last throws.
    ''' </summary>
    Private Shared Function Aberta(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' The forms report the outcome of saves, deletions and navigation in the main window's status
    ''' bar, so most assertions read it here.
    ''' </summary>
    Private Shared Function Status() As String
        Return Principal.StatusServidor.Text
    End Function

    ' Busca na janela de busca pelo campo dado, como o usuário: escolhe o campo, digita e busca
    Private Shared Function Busca(janela As FrmJanelaLocaliza, campo As Integer, texto As String) As ListView
        ' Controls.Find searches every nested control, and the (0) throws if a name is missing.
        ' The index follows the combo's own order: for turmas, 1 is the numeric code field, as the
        ' rejected "sete" search further down shows.
        CType(janela.CarbonFind1.Controls.Find("combocampo", True)(0), ComboBox).SelectedIndex = campo
        janela.CarbonFind1.Controls.Find("txtbusca", True)(0).Text = texto
        CType(janela.CarbonFind1.Controls.Find("cmdbuscar", True)(0), Button).PerformClick()
        Return CType(janela.CarbonFind1.Controls.Find("listaresultado", True)(0), ListView)
    End Function

    ''' <summary>
    ''' Clicks the select button without choosing a row first; DoEvents then lets the search window
    ''' close and the chosen record open before the caller checks IsDisposed and the new form.
    ''' </summary>
    Private Shared Sub Escolhe(janela As FrmJanelaLocaliza)
        CType(janela.CarbonFind1.Controls.Find("cmdselecionar", True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Seeds a client straight through the data layer, bypassing the form; juridica goes to
    ''' tipopessoa, which the search case later reads back as opttipopessoa0 being checked.
    ''' </summary>
    Private Shared Function NovoCliente(conexao As String, codigo As Integer, nome As String, Optional juridica As Boolean = False) As String
        Return New Dadosclientes().Gravarclientes(New Dadosclientes.clientesObj With {.codigo = codigo, .razaosocial = nome, .tipopessoa = juridica,
                                                                                    .ativo = True, .datacadastro = "01/02/2020"}, 2, conexao)
    End Function

    ''' <summary>
    ''' A unique name in the temp folder keeps parallel or repeated runs apart. The tiny 4x4 JPEG is
    ''' only there so Gravarfotos has a real image file to store under the given type and code.
    ''' </summary>
    Private Shared Function NovaFoto(conexao As String, tipo As Integer, codigo As String) As Boolean
        Dim arquivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".jpg")
        Using imagem As New Bitmap(4, 4)
            imagem.Save(arquivo, Imaging.ImageFormat.Jpeg)
        End Using
        Return New DadosFotos().Gravarfotos(tipo, codigo, arquivo, 2, conexao)
    End Function

    <Fact>
    Public Sub Clientes_SalvaModificaNavegaEExcluiSoAFotoDoCliente()
        Dim conexao = Entra()
        ' ToolStripMenuItem2 opens the clients form; on a fresh form the status reads "Novo
        ' Registro" and the registration date is today.
        Principal.ToolStripMenuItem2.PerformClick()
        Dim janela = Aberta(Of FrmCadClientes)()
        Assert.Equal({"Novo Registro", Format(Now, "dd/MM/yyyy")}, {janela.lblstatus.Text, janela.lbldatacadastro.Text})

        ' Saving with an empty name sets the ErrorProvider on the name box instead of writing, so
        ' the first real save still gets code 1.
        janela.CmdSalvar.PerformClick()
        Assert.Equal("Preencha Nome ou Razão Social", janela.epErro.GetError(janela.txtrazaosocial))
        janela.txtrazaosocial.Text = "ANA LIMA"
        janela.txtemail.Text = "ana@exemplo.com"
        janela.CmdSalvar.PerformClick()
        Assert.Equal({"Cliente Cadastrado com Sucesso!", "1"}, {Status(), janela.lblcodigo.Text})
        janela.CmdModificar.PerformClick()
        janela.txtrazaosocial.Text = "ANA LIMA SOUZA"
        janela.CmdSalvar.PerformClick()
        Assert.Equal("Registro de Cliente Alterado com Sucesso!", Status())
        ' In the list Retornadadosclientes returns, entry 2 is the name and entry 33 the e-mail.
        Dim gravado = New Dadosclientes().Retornadadosclientes("1", 2, conexao)
        Assert.Equal({"ANA LIMA SOUZA", "ana@exemplo.com"}, {gravado(2), gravado(33)})

        ' CmdNovo opens a second clients form. BRUNO is saved as code 2, CmdVoltar steps back to
        ' code 1 in read-only mode, and a second CmdVoltar at the first record only reports
        ' "Primeiro Registro!".
        janela.CmdNovo.PerformClick()
        Dim outra = Aberta(Of FrmCadClientes)()
        outra.txtrazaosocial.Text = "BRUNO"
        outra.CmdSalvar.PerformClick()
        outra.CmdVoltar.PerformClick()
        Assert.Equal({"1", "ANA LIMA SOUZA", "Somente Leitura"}, {outra.lblcodigo.Text, outra.txtrazaosocial.Text, outra.lblstatus.Text})
        outra.CmdVoltar.PerformClick()
        Assert.Equal("Primeiro Registro!", Status())

        ' O cliente 1 e o funcionário 1 com foto: excluir o cliente leva só a foto dele (tipo 1)
        Assert.True(NovaFoto(conexao, 1, "1") And NovaFoto(conexao, 2, "1"))
        ' The deletion confirmation is answered Yes inside the Modais scope; its text joins the
        ' code and the name with vbCr.
        Using m As New Modais(DialogResult.Yes)
            outra.CmdExcluir.PerformClick()
            Assert.Equal({"Deseja Realmente Excluir o Registro 1 ?" & vbCr & "ANA LIMA SOUZA"}, m.Textos)
        End Using
        ' Codes come back zero-padded to eight digits, so after client 1 is deleted only
        ' "00000002" is left.
        Assert.Equal({"00000002"}, New Dadosclientes().Retornalistadecodigoscadastradosclientes(2, conexao))
        ' The type-1 photo of code 1 is gone, while the type-2 photo with the same code remains,
        ' so deletion is keyed by both type and code.
        Assert.Null(New DadosFotos().RetornaFotoServidorAsByte("1", 1, 2, conexao))
        Assert.NotNull(New DadosFotos().RetornaFotoServidorAsByte("1", 2, 2, conexao))
        Assert.Equal("Cadastro de Clientes", Aberta(Of FrmCadClientes)().Text)
    End Sub

    <Fact>
    Public Sub JanelaDeFoto_CameraOuArquivoViramAFotoDoCliente()
        Dim conexao = Entra()
        NovoCliente(conexao, 5, "ANA")
        Dim amostra = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using imagem As New Bitmap(12, 9)
            Graphics.FromImage(imagem).Clear(Color.Red)
            imagem.Save(amostra, Imaging.ImageFormat.Png)
        End Using
        Principal.ToolStripButton1.PerformClick()
        Dim cliente = Aberta(Of FrmCadClientes)()
        ' Before any record is loaded, the capture button only reports "Salve o Registro!".
        ' CmdAvancar then loads client 5, the only one in the base.
        cliente.Piccapturafoto.PerformClick()
        Assert.Equal("Salve o Registro!", Status())
        cliente.CmdAvancar.PerformClick()

        ' A câmera é lida quando a janela de foto é criada
        Environment.SetEnvironmentVariable("CAMERA_SAMPLE", amostra)
        Try
            ' The variable is set only around this click because the photo window reads it on
            ' creation, and the Finally clears it even if the click throws.
            cliente.Piccapturafoto.PerformClick()
        Finally
            Environment.SetEnvironmentVariable("CAMERA_SAMPLE", Nothing)
        End Try
        Dim foto = Aberta(Of FrmJanelaCapturaFoto)()
        ' lbltipo 1 is the client photo type, and lblcodigo carries the client's code into the
        ' photo window.
        Assert.Equal({"Captura de Imagem - ANA", "1", "5"}, {foto.Text, foto.lbltipo.Text, foto.lblcodigo.Text})
        foto.OptviaWebcam.Checked = True
        foto.cmdcapturar.PerformClick()
        Assert.Equal("Foto Gravada com Sucesso!", Status())
        cliente.Piccarregafoto.PerformClick()
        ' The loaded photo keeps the 12x9 size of the sample, and its centre pixel is strongly
        ' red, so it is the sample image and not a blank one.
        Assert.Equal(New Size(12, 9), cliente.picfoto.Image.Size)
        Assert.True(CType(cliente.picfoto.Image, Bitmap).GetPixel(6, 4).R > 200)

        ' A foto excluída, outra por um arquivo escolhido
        foto.cmdsair.PerformClick()
        ' Picexcluifoto asks for confirmation first; the Yes answer lets the deletion go through,
        ' as the null read below shows.
        Using m As New Modais(DialogResult.Yes)
            cliente.Picexcluifoto.PerformClick()
        End Using
        Assert.Null(New DadosFotos().RetornaFotoServidorAsByte("5", 1, 2, conexao))
        cliente.Piccapturafoto.PerformClick()
        foto = Aberta(Of FrmJanelaCapturaFoto)()
        Dim arquivo = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".jpg")
        Using imagem As New Bitmap(7, 5)
            imagem.Save(arquivo, Imaging.ImageFormat.Jpeg)
        End Using
        ' EscolheArquivo must be armed before the click, because the file dialog is modal and
        ' PerformClick only returns after it closes; the timer answers it from inside that modal
        ' loop.
        EscolheArquivo(arquivo)
        foto.Piccarregafoto.PerformClick()
        foto.cmdconfirmabusca.PerformClick()
        cliente.Piccarregafoto.PerformClick()
        ' A 7x5 size shows that the file-chosen photo replaced the camera one.
        Assert.Equal(New Size(7, 5), cliente.picfoto.Image.Size)
    End Sub

    <Fact>
    Public Sub Servicos_SalvaComTurnosETurmaModificaEExclui()
        Dim conexao = Entra()
        ' Turma 7 is seeded so the service has a class to link to; the data call returns "1" here.
        Assert.Equal("1", New Dadosturmas().Gravarturma(New Dadosturmas.turmasObj With {.codigo = 7, .descricao = "YOGA"}, 2, conexao))
        Principal.OpenToolStripMenuItem.PerformClick()
        Dim janela = Aberta(Of FrmCadServicos)()
        janela.txtnome.Text = "CORTE"
        janela.txtvalor.Text = "30,00"
        janela.chkturno1.Checked = False
        ' Typing code 9, which does not exist, leaves the placeholder in the turma name; code 7
        ' fills in YOGA.
        janela.txtcodex.Text = "9"
        Assert.Equal("SELECIONE A TURMA", janela.Txtnometurma.Text)
        janela.txtcodex.Text = "7"
        Assert.Equal("YOGA", janela.Txtnometurma.Text)
        janela.opttipopagamento2.Checked = True
        janela.CmdSalvar.PerformClick()
        Assert.Equal({"Serviço Cadastrado com Sucesso!", "1"}, {Status(), janela.lblcodigo.Text})
        Dim gravado = New Dadosservicos().Retornadadosservicos("1", 2, conexao, False, False)
        ' Nome, valor, turma, pagamento e os turnos 1 e 3 (3 + 11)
        Assert.Equal({"CORTE", "30,00", "7", "2", "14"}, {gravado(2), gravado(3), gravado(7), gravado(11), gravado(15)})

        janela.CmdModificar.PerformClick()
        janela.txtvalor.Text = "35,00"
        janela.CmdSalvar.PerformClick()
        Assert.Equal({"Registro de serviço Alterado com Sucesso!", "35,00"},
                     {Status(), New Dadosservicos().Retornadadosservicos("1", 2, conexao, False, False)(3)})

        Using m As New Modais(DialogResult.Yes)
            janela.CmdExcluir.PerformClick()
        End Using
        ' When no service is left, the code list is the single entry "NAOENCONTRADO".
        Assert.Equal({"NAOENCONTRADO"}, New Dadosservicos().Retornalistadecodigoscadastradosservicos(2, conexao))
        Assert.Equal("Novo Registro", Aberta(Of FrmCadServicos)().lblcodigo.Text)
    End Sub

    <Fact>
    Public Sub Turmas_SalvaDiasEHorariosModificaENavega()
        Dim conexao = Entra()
        Principal.CadastroDeTurmasDiasEHoráriosToolStripMenuItem.PerformClick()
        Dim janela = Aberta(Of FrmCadTurmas)()
        janela.txtdescricao.Text = "YOGA MANHÃ"
        janela.txttotalclientes.Text = "12"
        ' With chkdiasemana0 checked and chkdiasemana5 cleared, the seven stored days, entries 8
        ' to 14, read True True True True True False False.
        janela.chkdiasemana0.Checked = True
        janela.chkdiasemana5.Checked = False
        janela.txtentrada1.Text = "07:00"
        janela.txtsaida1.Text = "08:00"
        ' Saving a turma also shows a message box besides the status text; Modais collects its
        ' text.
        Using m As New Modais()
            janela.CmdSalvar.PerformClick()
            Assert.Equal({"Registro Gravado com Sucesso!"}, m.Textos)
        End Using
        Assert.Equal({"Turma Cadastrada com Sucesso!", "1"}, {Status(), janela.lblcodigo.Text})
        Dim gravada = New Dadosturmas().Retornadadosturma("1", 2, conexao)
        ' Descrição, vagas, os dias de domingo a sábado e o segundo horário
        Assert.Equal({"YOGA MANHÃ", "12", "True True True True True False False", "07:00", "08:00"},
                     {gravada(3), gravada(7), String.Join(" ", gravada.GetRange(8, 7)), gravada(17), gravada(18)})

        janela.CmdModificar.PerformClick()
        janela.txtdescricao.Text = "YOGA TARDE"
        janela.CmdSalvar.PerformClick()
        Assert.Equal("YOGA TARDE", New Dadosturmas().Retornadadosturma("1", 2, conexao)(3))

        janela.CmdNovo.PerformClick()
        Dim outra = Aberta(Of FrmCadTurmas)()
        ' The blank form advances to turma 1 read-only, with its days restored to the checkboxes;
        ' advancing past the only record just reports "Último Registro!".
        outra.CmdAvancar.PerformClick()
        Assert.Equal({"YOGA TARDE", "Somente Leitura"}, {outra.txtdescricao.Text, outra.lblstatus.Text})
        Assert.Equal({True, False}, {outra.chkdiasemana0.Checked, outra.chkdiasemana5.Checked})
        outra.CmdAvancar.PerformClick()
        Assert.Equal("Último Registro!", Status())
    End Sub

    <Fact>
    Public Sub Agendamentos_MarcaMudaStatusListaNoDiaEExclui()
        Dim conexao = Entra()
        NovoCliente(conexao, 5, "ANA")
        ' In VB, Call is needed to run a method on a New object as a statement.
        Call New Dadosservicos().Gravarservico(New Dadosservicos.servicosObj With {.codigo = 3, .nome = "CORTE"}, 2, conexao)
        Call New Dadosfuncionarios().Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 42, .nome = "MARIA"}, 2, conexao)
        Principal.CmdcontroleAgendamentos.PerformClick()
        Dim janela = Aberta(Of FrmJanelaAgendamento)()
        Dim hoje As String = Format(Now, "dd/MM/yyyy")
        Assert.Equal(hoje, janela.lbldataconsulta.Text)

        ' An unknown client code leaves the placeholder name, and a valid code fills in the name.
        janela.txtcodcliente.Text = "6"
        Assert.Equal("SELECIONE O CLIENTE", janela.txtnomecliente.Text)
        janela.txtcodcliente.Text = "5"
        janela.Txtcodservico.Text = "3"
        janela.txtcodfuncionario.Text = "42"
        Assert.Equal({"ANA", "CORTE", "MARIA"}, {janela.txtnomecliente.Text, janela.Txtnomeservico.Text, janela.txtnomefuncionario.Text})
        janela.txthorario.Text = "14:30"
        janela.txthorafim.Text = "15:00"
        janela.CmdSalvar.PerformClick()
        Assert.Equal({"Agendamento Cadastrado com Sucesso!", "1"}, {Status(), janela.lblcodigo.Text})
        ' The record is a flat list of 13 fields: code, date, start time, client code and name,
        ' date again, employee code and name, status "0", two blanks, end time and service code.
        Assert.Equal({"1", hoje, "14:30", "5", "ANA", hoje, "42", "MARIA", "0", "", "", "15:00", "3"},
                     New Dadosagendamentos().Retornadadosagendamentos("1", 2, conexao))

        janela.CmdModificar.PerformClick()
        ' optstatus1 changes the status, which the day list then shows as "Realizada".
        janela.optstatus1.Checked = True
        janela.CmdSalvar.PerformClick()
        ' Clicking tomorrow moves the consulted date and empties the list; clicking today brings
        ' back the single appointment.
        ClicaDia(janela.calendarioinicial, Today.AddDays(1))
        Assert.Equal({Format(Today.AddDays(1), "dd/MM/yyyy"), "0"}, {janela.lbldataconsulta.Text, CStr(janela.listahorarios.Items.Count)})
        ClicaDia(janela.calendarioinicial, Today)
        Dim linha = janela.listahorarios.Items.Cast(Of ListViewItem).Single()
        ' Skip(1) drops the first subitem, which repeats the item's own text, so the 8 columns
        ' start at the code; the time is listed with seconds.
        Assert.Equal({"1", "14:30:00", "5", "ANA", "42", "MARIA", "Realizada", "3"}, linha.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(8).Select(Function(s) s.Text))

        ' Um agendamento em branco vai ao marcado pela lista do dia e pelo avançar
        janela.CmdNovo.PerformClick()
        Dim outra = Aberta(Of FrmJanelaAgendamento)()
        ' Cmdatualizar fills the blank form's day list. Clicking the selected row loads that
        ' appointment read-only into the same form.
        outra.Cmdatualizar.PerformClick()
        outra.listahorarios.Items(0).Selected = True
        Clica(outra.listahorarios)
        Assert.Equal({"1", "ANA", "Somente Leitura"}, {outra.lblcodigo.Text, outra.txtnomecliente.Text, outra.lblstatus.Text})
        outra.CmdAvancar.PerformClick()
        Assert.Equal("Último Registro!", Status())
        Using m As New Modais(DialogResult.Yes)
            outra.CmdExcluir.PerformClick()
        End Using
        ' For a missing appointment, the data call returns "NAOENCONTRADO" followed by the code
        ' that was asked for.
        Assert.Equal({"NAOENCONTRADO", "1"}, New Dadosagendamentos().Retornadadosagendamentos("1", 2, conexao))
        ' Depois de excluir abre um agendamento em branco
        Dim branco = Aberta(Of FrmJanelaAgendamento)()
        Assert.Equal("Controle de Agendamentos", branco.Text)
        ' O em branco, ainda não gravado, também se exclui: fecha e abre outro
        Using m As New Modais(DialogResult.Yes)
            branco.CmdExcluir.PerformClick()
        End Using
        Assert.True(branco.IsDisposed)
        Assert.Empty(Application.OpenForms.OfType(Of FrmCadFuncionarios)())
    End Sub

    ' O texto do PDF que a impressora cups-pdf escreve em ~/PDF, esperado até achar o texto dado
    Private Shared Function TextoImpresso(desde As Date, procurado As String) As String
        Dim pasta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        For tentativa = 1 To 60
            If Directory.Exists(pasta) Then
                For Each pdf In New DirectoryInfo(pasta).GetFiles("*.pdf").Where(Function(f) f.LastWriteTime >= desde)
                    ' With "-" as the output file, pdftotext writes to standard output. The output
                    ' is read to the end before WaitForExit, so a full pipe cannot block the
                    ' child.
                    Using leitor = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                        Dim texto = leitor.StandardOutput.ReadToEnd()
                        leitor.WaitForExit()
                        If texto.Contains(procurado) Then Return texto
                    End Using
                Next
            End If
            Threading.Thread.Sleep(500)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub AgendamentosDoDia_ListaEImprimeNaImpressora()
        Dim conexao = Entra()
        ' Appointment 4321 is booked for today so that the day report has one known row.
        Call New Dadosagendamentos().Gravaragendamentos(New Dadosagendamentos.agendamentosObj With {.codigo = 4321, .horario = "09:00", .codcliente = "5", .nomecliente = "ANA",
                                                                                             .dataconsulta = Format(Now, "dd/MM/yyyy"), .codservico = "3"}, 2, conexao)
        ' A logomarca da empresa 1 (foto tipo 3), que a opção 10 manda imprimir
        Dim restaura = GuardaPasta()
        Assert.True(NovaFoto(conexao, 3, "1"))
        Configuracoes.Gravar_opcao_padrao("10", True, App_Path)
        Principal.ToolStripButton2.PerformClick()
        Dim janela = Aberta(Of FrmRelatoriosGerais)()
        Assert.Equal("Agendamentos do Dia", janela.LblRelatorioGeral.Text)
        Assert.Equal({"4321", "09:00:00", "5", "ANA"}, janela.listahorarios.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(4).Select(Function(s) s.Text))

        ' Starting one second early still counts a PDF whose LastWriteTime falls in the same
        ' second as the click.
        Dim inicio = Now.AddSeconds(-1)
        ' The dialog answered with OK is the one titled "Print".
        Using m As New Modais(DialogResult.OK)
            janela.CmdRelatagendamento.PerformClick()
            Assert.Equal({"Print"}, m.Textos)
        End Using
        restaura()
        Assert.Equal("Relatório Gerado com Sucesso!", Status())
        ' Cada linha com o cliente, o serviço e o horário de início nas colunas do cabeçalho
        Dim texto = TextoImpresso(inicio, "09:00:00")
        ' The pattern requires the client name, service code and start time on one line, separated
        ' only by the layout's spaces.
        Assert.Matches("ANA +3 +09:00:00", texto)
        Assert.Contains("AGENDAMENTOS DO DIA", texto)
        Assert.Contains("EMPRESA TESTE LTDA", texto)
        ' A logomarca impressa no cabeçalho
        Dim pdf = New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")).GetFiles("*.pdf").Single(Function(f) f.LastWriteTime >= inicio)
        Using imagens = Process.Start(New ProcessStartInfo("pdfimages", "-list """ & pdf.FullName & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' pdfimages -list prints two header lines before one line per image, so more than two
            ' lines means at least one image, the logo, was printed.
            Assert.True(imagens.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length > 2)
        End Using

        ' O relatório de agendamentos, pelo menu, abre a mesma janela na filtragem
        Principal.RelatórioDeAgendamentosToolStripMenuItem.PerformClick()
        Dim relatorio = Aberta(Of FrmRelatoriosGerais)()
        Assert.Equal({"Relatório de Agendamentos", "True"}, {relatorio.Text, CStr(relatorio.FrameFiltragem.Visible)})
    End Sub

    <Fact>
    Public Sub LinkDeAgendamento_CopiadoComOCnpjSemAbrirONavegador()
        Entra()
        ' Answering No copies the link without opening the browser.
        Using m As New Modais(DialogResult.No)
            Principal.ToolStripMenuItem9.PerformClick()
            Assert.Equal({"Link Copiado para área de transferência!" & vbCr & "Deseja abrir no Navegador? "}, m.Textos)
        End Using
        ' The CNPJ goes into the query string as bare digits.
        Assert.Equal("http://www.portal-agenda.example/online/agendamento.aspx?cnpj=11222333000181", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub ConfiguracoesDaAgenda_HorariosDosTurnosVaoParaOsServicos()
        Entra()
        Dim restaura = GuardaPasta()
        ' A chave Run que o Windows sempre tem, onde a gravação tira o início automático
        Dim run As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        ' criada records whether the Run key was missing, so the Finally deletes it only when this
        ' test created it. CreateSubKey opens or creates the key and is disposed right away.
        Dim criada As Boolean = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(run) Is Nothing
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(run).Dispose()
        Try
            Principal.ToolStripMenuItem18.PerformClick()
            Dim janela = Aberta(Of FrmConfiguracoes)()
            Assert.Equal("Configuração do Sistema - Agenda Online", janela.Text)
            Assert.True(janela.Frameagendaonline.Visible)
            ' The times are typed as four digits, and the services form later shows them as 06:00
            ' and 22:00.
            janela.txthoraentradaturno1.Text = "0600"
            janela.txthorafimturno3.Text = "2200"
            ' Answering No keeps the settings window open after the save.
            Using m As New Modais(DialogResult.No)
                janela.cmdsalvaconfig.PerformClick()
                Assert.Equal({"Configurações Gravadas com Sucesso!" & vbCr & "Deseja Abandonar esta janela?"}, m.Textos)
            End Using

            Principal.CmdCadastroServicos.PerformClick()
            Dim servicos = Aberta(Of FrmCadServicos)()
            Assert.Equal({"06:00", "22:00"}, {servicos.lblhoraentradaturno1.Text, servicos.lblhorafimturno3.Text})
        Finally
            restaura()
            If criada Then Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(run)
        End Try
    End Sub

    <Fact>
    Public Sub JanelaLocaliza_CadaCadastroDaAgendaAchaEAbreOEscolhido()
        Dim conexao = Entra()
        NovoCliente(conexao, 5, "ANA LIMA", juridica:=True)
        Call New Dadosservicos().Gravarservico(New Dadosservicos.servicosObj With {.codigo = 3, .nome = "CORTE", .codigodebarras = "789"}, 2, conexao)
        Call New Dadosturmas().Gravarturma(New Dadosturmas.turmasObj With {.codigo = 7, .descricao = "YOGA"}, 2, conexao)
        Principal.ToolStripMenuItem2.PerformClick()
        Principal.OpenToolStripMenuItem.PerformClick()
        Principal.CadastroDeTurmasDiasEHoráriosToolStripMenuItem.PerformClick()
        ' O cliente achado abre como gravado (pessoa jurídica), depois do Load da janela
        Dim casos = New(Localizar As ToolStripItem, Campo As Integer, Texto As String, Achado As String, Mostra As Func(Of Form, String), Mostrado As String)() {
            (Aberta(Of FrmCadClientes)().CmdLocalizar, 0, "lima", "ANA LIMA", Function(f) CType(f, FrmCadClientes).txtrazaosocial.Text & " " & CType(f, FrmCadClientes).opttipopessoa0.Checked, "ANA LIMA True"),
            (Aberta(Of FrmCadServicos)().CmdLocalizar, 2, "789", "CORTE", Function(f) CType(f, FrmCadServicos).txtnome.Text, "CORTE"),
            (Aberta(Of FrmCadTurmas)().CmdLocalizar, 1, "7", "YOGA", Function(f) CType(f, FrmCadTurmas).txtdescricao.Text, "YOGA")}
        For Each caso In casos
            ' Taking the snapshot before the search lets Except find exactly the one form that the
            ' choice opens.
            Dim antes = Application.OpenForms.Cast(Of Form).ToList()
            caso.Localizar.PerformClick()
            Dim localiza = Aberta(Of FrmJanelaLocaliza)()
            Dim lista = Busca(localiza, caso.Campo, caso.Texto)
            Assert.Equal(caso.Achado, lista.Items.Cast(Of ListViewItem).Single().Text)
            Escolhe(localiza)
            ' caso.Achado is the assertion message, so a failure names the case.
            Assert.True(localiza.IsDisposed, caso.Achado)
            Assert.Equal(caso.Mostrado, caso.Mostra(Application.OpenForms.Cast(Of Form).Except(antes).Single()))
        Next

        ' A turma escolhida em "Seleciona Turma" do serviço abre a turma; busca por código com letras
        ' é recusada; fechar a busca fecha a janela
        Aberta(Of FrmCadServicos)().CmdSelecionaTurma.PerformClick()
        Dim janela = Aberta(Of FrmJanelaLocaliza)()
        Busca(janela, 1, "sete")
        Assert.Equal("Busca por Código deve ser Numérica", janela.CarbonFind1.Controls.Find("lblmensagem", True)(0).Text)
        Busca(janela, 0, "")
        Escolhe(janela)
        Assert.Equal("YOGA", Aberta(Of FrmCadTurmas)().txtdescricao.Text)
        Aberta(Of FrmCadTurmas)().CmdLocalizar.PerformClick()
        janela = Aberta(Of FrmJanelaLocaliza)()
        ' Closing the search with its own button disposes the window.
        CType(janela.CarbonFind1.Controls.Find("cmdfechar", True)(0), Button).PerformClick()
        Assert.True(janela.IsDisposed)
    End Sub

End Class
