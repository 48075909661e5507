' Prepares the employee reports window and builds the general punch report, a grid with one row
' per employee per day of the chosen period. On load it fills the date pickers, copies the company
' list into every company combo, loads the employee list and restores saved option defaults and a
' saved period. The general report is built in two steps: a refresh gathers employees, punches,
' adjustments, holidays, leave and monthly schedules once, then walks every day and every employee
' in memory to fill ListaFuncionariosgeral. Generating or printing afterwards reads the rows
' already in that grid, so a refresh must come first; the generate button runs one itself only
' when the grid is empty.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Security.Cryptography
Imports MySqlConnector
Imports Newtonsoft.Json

Partial Public Class FrmJanelaRelatoriosFuncionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the period combos must be filled before the saved indices are applied to
    ''' them further down, and the company combo must hold its final items before they are copied
    ''' into the other three combos.
    ''' </summary>
    Private Sub FrmJanelaRelatoriosFuncionarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FrmTelaPrincipal.StatusServidor.Text = "Iniciando funções de relatórios..."
        FuncoesGerais.DoEvents()
        carregacombosperiodo()


        FuncoesGerais.CarregaComboEmpresas(comboempresas)
        ' The all-companies entry is appended after the real companies, so it is the last item in
        ' every company combo filled by the loop below.
        comboempresas.Items.Add("TODAS AS EMPRESAS CADASTRADAS")
        comboempresas.Text = "TODAS AS EMPRESAS CADASTRADAS"
        For k As Integer = 0 To comboempresas.Items.Count - 1
            ComboEmpresas2.Items.Add(comboempresas.Items(k))
            Comboempresas3.Items.Add(comboempresas.Items(k))
            comboempresas5.Items.Add(comboempresas.Items(k))
        Next k
        ComboEmpresas2.Text = "TODAS AS EMPRESAS CADASTRADAS"
        Comboempresas3.Text = "TODAS AS EMPRESAS CADASTRADAS"
        comboempresas5.Text = "TODAS AS EMPRESAS CADASTRADAS"

        Dim maisde30funcionarios As Boolean
        ' The Boolean returned here decides only which status message is shown at the end of the
        ' load; the list is shown either way.
        maisde30funcionarios = FuncoesPrincipais.CarregaListaFuncionarios(listafuncionarios, "", ComboSetorFiltragem.Text)
        lblnumfuncionarios.Text = Format(listafuncionarios.Items.Count, "0#")
        ' With exactly one employee, that employee is pre-checked and Enter triggers the on-screen
        ' view button, so the report can be produced without touching the list.
        If listafuncionarios.Items.Count = 1 Then
            listafuncionarios.Items(0).Checked = True
            listafuncionarios.Items(0).Selected = True
            Me.AcceptButton = cmdvisuallizatela
        End If

        ' Each checkbox takes its saved default from the option code beside it; the codes are keys
        ' for Configuracoes and are used as they stand.
        chkexibech.Checked = Configuracoes.Retorna_opcao_padrao("8011", FuncoesGerais.App_Path)
        chksomadiaria.Checked = Configuracoes.Retorna_opcao_padrao("8012", FuncoesGerais.App_Path)
        chkresumosomahoras.Checked = Configuracoes.Retorna_opcao_padrao("8013", FuncoesGerais.App_Path)
        chkapresentacao.Checked = Configuracoes.Retorna_opcao_padrao("8014", FuncoesGerais.App_Path)
        chktolerancia.Checked = Configuracoes.Retorna_opcao_padrao("8015", FuncoesGerais.App_Path)
        chkdescontafalta.Checked = Configuracoes.Retorna_opcao_padrao("8016", FuncoesGerais.App_Path)
        chkdiferenciahe.Checked = Configuracoes.Retorna_opcao_padrao("8017", FuncoesGerais.App_Path)

        Chkbancodehoras.Checked = Configuracoes.Retorna_opcao_padrao("8022", FuncoesGerais.App_Path)
        ChkfolgasXferiados.Checked = Configuracoes.Retorna_opcao_padrao("8023", FuncoesGerais.App_Path)
        ChkcontroleHEeDevedora.Checked = Configuracoes.Retorna_opcao_padrao("8025", FuncoesGerais.App_Path)
        ChkAdicionalNoturno.Checked = Configuracoes.Retorna_opcao_padrao("8026", FuncoesGerais.App_Path)
        Chkmodoresumidobanco.Checked = Configuracoes.Retorna_opcao_padrao("8027", FuncoesGerais.App_Path)
        ChkSinalizarAtraso.Checked = Configuracoes.Retorna_opcao_padrao("8028", FuncoesGerais.App_Path)

        lblpercentualextra50.Text = Configuracoes.Retorna_opcaotexto_padrao("130", FuncoesGerais.App_Path)
        lblpercentualextra100.Text = Configuracoes.Retorna_opcaotexto_padrao("131", FuncoesGerais.App_Path)
        ComboTamanhofonte.SelectedIndex = Configuracoes.Retorna_opcaoint_padrao("8027", FuncoesGerais.App_Path)

        ' The saved start date is applied only when all three of its indices are above zero, so a
        ' saved index of 0 for day, month or year leaves both period pickers untouched. The end
        ' date is then applied without that check.
        Dim totalcheck(3) As Integer
        totalcheck(0) = Configuracoes.Retorna_opcaoint_padrao("8028", FuncoesGerais.App_Path)
        totalcheck(1) = Configuracoes.Retorna_opcaoint_padrao("8029", FuncoesGerais.App_Path)
        totalcheck(2) = Configuracoes.Retorna_opcaoint_padrao("8030", FuncoesGerais.App_Path)
        ' And does not short-circuit, but all three values are already read, so every comparison
        ' runs either way.
        If totalcheck(0) > 0 And totalcheck(1) > 0 And totalcheck(2) > 0 Then
            combodia0.SelectedIndex = totalcheck(0)
            combomes0.SelectedIndex = totalcheck(1)
            comboano0.SelectedIndex = totalcheck(2)

            combodia1.SelectedIndex = Configuracoes.Retorna_opcaoint_padrao("8031", FuncoesGerais.App_Path)
            combomes1.SelectedIndex = Configuracoes.Retorna_opcaoint_padrao("8032", FuncoesGerais.App_Path)
            comboano1.SelectedIndex = Configuracoes.Retorna_opcaoint_padrao("8033", FuncoesGerais.App_Path)
        End If

        lbltempotolerancia.Text = Configuracoes.Retorna_opcaoint_padrao("24", FuncoesGerais.App_Path)
        ' Empty percentage settings fall back to 100 and 50, so the labels never show blank text.
        If lblpercentualextra100.Text.Trim = "" Then lblpercentualextra100.Text = "100"
        If lblpercentualextra50.Text.Trim = "" Then lblpercentualextra50.Text = "50"
        If maisde30funcionarios Then
            FrmTelaPrincipal.StatusServidor.Text = "Relatórios prontos para serem emitidos...Bom trabalho..."
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao gerar lista de funcionários ativos! Tente reiniciar esta janela..."
        End If
        ' When option 206 is on, only the caption of the print button changes here; what the
        ' button does is decided elsewhere.
        If Configuracoes.Retorna_opcao_padrao("206", FuncoesGerais.App_Path) Then
            CmdEnviaImpressao.Text = "Selecionar Impressora e Gerar Impressão"
        End If
    End Sub
    ''' <summary>
    ''' Fills eight day, month and year triples, numbered 0 to 7. Pairs 0/1 back the first report
    ''' period and 2/3 the general report period read by AtualizarINformacoesrelatoriogeral.
    ''' </summary>
    Sub carregacombosperiodo()
        preenchecomboano(comboano0)
        preenchecombomes(combomes0)
        preenchecombodia(combodia0)
        preenchecomboano(comboano1)
        preenchecombomes(combomes1)
        preenchecombodia(combodia1)


        preenchecomboano(comboano2)
        preenchecombomes(combomes2)
        preenchecombodia(combodia2)
        preenchecomboano(comboano3)
        preenchecombomes(combomes3)
        preenchecombodia(combodia3)
        preenchecomboano(comboano4)
        preenchecombomes(combomes4)
        preenchecombodia(Combodia4)


        preenchecomboano(comboano5)
        preenchecombomes(combomes5)
        preenchecombodia(Combodia5)
        preenchecomboano(ComboAno6)
        preenchecombomes(ComboMes6)
        preenchecombodia(Combodia6)
        preenchecomboano(Comboano7)
        preenchecombomes(Combomes7)
        preenchecombodia(Combodia7)
    End Sub

    ''' <summary>
    ''' Copies the state of the select-all box to every employee currently listed; employees loaded
    ''' afterwards are not affected.
    ''' </summary>
    Private Sub chkselecionatodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkselecionatodos.CheckedChanged
        For k As Integer = 0 To listafuncionarios.Items.Count - 1
            listafuncionarios.Items(k).Checked = chkselecionatodos.Checked
        Next k
    End Sub

    Private Sub comboempresas_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Reloads the employee list when the selected company changes. While carregandocondicoes is
    ''' True the list is not reloaded, so only the counter may change.
    ''' </summary>
    Private Sub comboempresas_TextChanged(sender As Object, e As EventArgs) Handles comboempresas.SelectedIndexChanged

        ' Any text containing TODAS counts as the all-companies entry and reloads with an empty
        ' company filter.
        If InStr(comboempresas.Text, "TODAS") > 0 Then
            If carregandocondicoes = False Then
                FuncoesPrincipais.CarregaListaFuncionarios(listafuncionarios, "", ComboSetorFiltragem.Text)
                ' Unlike the load handler, the count is written without the two-digit format, so a
                ' count of 5 shows as 5 here and as 05 after loading.
                lblnumfuncionarios.Text = listafuncionarios.Items.Count
            End If


        Else
            Dim empresa As String
            ' The company code is everything from the second character after the first dash: for
            ' "EMPRESA X - 3" the dash is at position 11 and Mid from 13 gives "3". Text without a
            ' dash falls back to company "1".
            Dim posixhifen As Integer = InStr(comboempresas.Text, "-")
            If posixhifen > 0 Then
                empresa = Mid(comboempresas.Text, posixhifen + 2)
            Else
                empresa = "1"
            End If
            If carregandocondicoes = False Then
                ' When lbltipo shows 17 the list is kept as it is, but the counter below is still
                ' refreshed.
                If lbltipo.Text <> "17" Then
                    FuncoesPrincipais.CarregaListaFuncionarios(listafuncionarios, empresa, ComboSetorFiltragem.Text)
                End If

            End If

            lblnumfuncionarios.Text = listafuncionarios.Items.Count
        End If
    End Sub

    Private Sub cmdsair_Click(sender As Object, e As EventArgs) Handles cmdsair.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Every click flips the order, whichever column was clicked, so clicking a new column may
    ''' start it in descending order.
    ''' </summary>
    Private Sub listafuncionarios_ColumnClick(ByVal sender As Object,
 ByVal e As System.Windows.Forms.ColumnClickEventArgs) _
 Handles listafuncionarios.ColumnClick

        If listafuncionarios.Sorting = SortOrder.Ascending Then

            listafuncionarios.Sorting = SortOrder.Descending

        Else

            listafuncionarios.Sorting = SortOrder.Ascending

        End If

        ' Set the ListViewItemSorter property to a new ListViewItemComparer

        ' object.

        listafuncionarios.ListViewItemSorter = New ListViewItemComparer(e.Column, listafuncionarios.Sorting)

    End Sub

    Private Sub lblinfolocalizar_Click(sender As Object, e As EventArgs) Handles lblinfolocalizar.Click
        BuscaFuncionario()
    End Sub
    ''' <summary>
    ''' Switches the window to search mode: the four working frames are hidden and the finder is
    ''' shown with focus. AcceptButton is cleared so Enter goes to the finder instead of triggering
    ''' a report.
    ''' </summary>
    Private Sub BuscaFuncionario()
        CarbonFind1.IniciaCarbonFind(5, True, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, 2)
        FrameFuncionariosAtivos.Visible = False
        framecomandos.Visible = False
        frameperiodo.Visible = False
        frameopcoes01.Visible = False
        CarbonFind1.Visible = True
        CarbonFind1.Focus()
        Me.AcceptButton = Nothing
    End Sub

    Private Sub FrmJanelaRelatoriosFuncionarios_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Escape both closes the finder and raises the cancel flag for report generation.
            Case Keys.Escape : CarbonFind1.Visible = False : FuncoesGerais.Relatorios.cancelaemissaorelatorio = True
            Case Keys.F3
                BuscaFuncionario()
            Case Keys.F1
            Case Keys.F2
        End Select
    End Sub

    ''' <summary>
    ''' Builds the general grid first when it is empty, so generation always has rows to work from;
    ''' a grid that is already filled is used as it is, even if the period has changed since.
    ''' </summary>
    Private Sub cmdgeraimprime_Click(sender As Object, e As EventArgs) Handles cmdgeraimprime.Click

        If ListaFuncionariosgeral.Items.Count = 0 Then
            AtualizarINformacoesrelatoriogeralpasso1()
        End If

        GerandoRelatorioConvencional(True, False, False, False)
    End Sub

    Private Sub Cmdatualizarinformacoes_Click(sender As Object, e As EventArgs) Handles Cmdatualizarinformacoes.Click
        AtualizarINformacoesrelatoriogeralpasso1()
    End Sub
    Private Sub AtualizarINformacoesrelatoriogeralpasso1()
        ' Permission 50 guards the refresh. On denial the loading panel is hidden in case a
        ' previous step left it showing.
        If verificaseusuariotempermissao(50) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            CarbonCarregando1.Visible = 0
            Exit Sub
        End If
        Dim codigoempresafiltragem As String = ""
        ' Same parsing as the main combo. Entries without a dash, including the all-companies
        ' entry, send an empty filter, which takes every company.
        Dim posixhifen As Integer = InStr(ComboEmpresas2.Text, "-")
        If posixhifen > 0 Then
            codigoempresafiltragem = Mid(ComboEmpresas2.Text, posixhifen + 2)
        Else
            codigoempresafiltragem = ""
        End If
        AtualizarINformacoesrelatoriogeral(codigoempresafiltragem)
    End Sub
    ''' <summary>
    ''' The dates are assembled as day/month/year from the combos. The month comes from the selected
    ''' index plus one, so index 2 gives "03". IsDate and CDate parse the result under the current
    ''' culture.
    ''' </summary>
    Sub AtualizarINformacoesrelatoriogeral(codigoempresafiltragem As String)

        Dim datainicio As String = combodia2.Text & "/" & Format((combomes2.SelectedIndex + 1), "0#") & "/" & comboano2.Text.Trim
        Dim datafinal As String = combodia3.Text & "/" & Format((combomes3.SelectedIndex + 1), "0#") & "/" & comboano3.Text.Trim
        ' On an invalid date the error icon sits on the year combo while focus moves to the day
        ' combo, and nothing is loaded.
        If IsDate(datainicio) = False Then
            epErro.SetError(comboano2, "Data de Início Inválida!")
            combodia2.Focus()
            Exit Sub
        End If
        If IsDate(datafinal) = False Then
            epErro.SetError(comboano3, "Data Final Inválida!")
            combodia3.Focus()
            Exit Sub
        End If
        Dim dtainicio As DateTime = CDate(datainicio)
        Dim dtafinal As DateTime = CDate(datafinal)

        Dim listadosfuncionariosAtivos As New List(Of String)

        ' The employee data comes back as one flat list of strings. Each employee occupies a fixed
        ' block, and the loop below reads the fields at fixed offsets from the start of that
        ' block.
        listadosfuncionariosAtivos = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)

        FuncoesGerais.IniciaCarbonCarregando(CarbonCarregando1, "Carregando informações iniciais..." & vbCr & "Marcações Realizadas...", Me.Height, Me.Width)

        Dim listatodasempresas As New List(Of String)

        classebuscaempresas.Retornadadostodososempresasativos(tipobasedados, ConexaoClienteCrypt)

        Dim listadeinseridosnoperiodo As New List(Of String)
        ' Punches and adjustments are loaded only for the chosen period. Holidays, leave,
        ' pre-assigned entries and schedules are loaded with an empty filter, and the day loop
        ' searches these in-memory lists instead of querying per row.
        listadeinseridosnoperiodo = classebuscainseridos.Retornalistainseridosnoperiodo(dtainicio, dtafinal, tipobasedados, ConexaoClienteCrypt)

        CarbonCarregando1.Text = "Carregando informações iniciais..." & vbCr & "Férias e Ajustes..."
        FuncoesGerais.DoEvents()

        Dim listadeajustes As New List(Of String)

        listadeajustes = classebuscadesconsiderados.Retornalistadesconsideradosnoperiodo(dtainicio, dtafinal, tipobasedados, ConexaoClienteCrypt)

        Dim listaferiados As New List(Of String)
        listaferiados = classebuscaFeriados.Retornadadosferiados("", tipobasedados, ConexaoClienteCrypt)

        Dim listadeFeriasdosfuncionarios As New List(Of String)
        listadeFeriasdosfuncionarios = classebuscaFerias.Retornadadosferias("", tipobasedados, ConexaoClienteCrypt)

        CarbonCarregando1.Text = "Carregando informações iniciais..." & vbCr & "Escalas e Horários..."
        FuncoesGerais.DoEvents()

        Dim listatodosdoscargaspormes As New List(Of String)
        Dim listataspreassinalados As New List(Of String)

        listataspreassinalados = classebuscaassinalados.Retornadadopreassinalados("", tipobasedados, ConexaoClienteCrypt)

        Dim listadecargdosfuncionarios As New List(Of String)

        FuncoesGerais.Relatorios.Retornacodigosdecargasfuncionariosselecionados(listadosfuncionariosAtivos)
        Dim anoinicio As String = dtainicio.Year()
        Dim anofinal As String = dtafinal.Year()

        ' Schedules are loaded per year, so a period within one year needs a single call.
        classebuscaCargapormes.RetornadadoscargapormesAnual(anoinicio, listatodosdoscargaspormes, tipobasedados, ConexaoClienteCrypt)
        ' Every later year up to the end year is loaded only when the range crosses a year
        ' boundary. All calls append to the same list.
        If Not anoinicio = anofinal Then
            For anoseguinte = CInt(anoinicio) + 1 To CInt(anofinal)
                classebuscaCargapormes.RetornadadoscargapormesAnual(CStr(anoseguinte), listatodosdoscargaspormes, tipobasedados, ConexaoClienteCrypt)
            Next
        End If

        Dim listadashorascadastradasdoshorarios As New List(Of String)
        listadashorascadastradasdoshorarios = classebuscahorarios.Retornadadoshorarios("", tipobasedados, ConexaoClienteCrypt, False)

        ' Having no punches only sets a status message; the loop still runs, and every row then
        ' falls into the no-punch branch.
        If listadeinseridosnoperiodo.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "NÃO FORAM ENCONTRADAS MARCAÇÕES NO PERÍODO SELECIONADO!" & vbCr & "Data Início:" & Format(dtainicio, "dd/MM/yyyy") & vbCrLf & "Data Final:" & Format(dtafinal, "dd/MM/yyyy")
        End If

        Dim Listaapresentacoesempresa As New zalratec.Dadosapresentacoes
        Dim listadedados As New List(Of String)

        Listaapresentacoesempresa.Retornadadosapresentacoes("", tipobasedados, ConexaoClienteCrypt)

        CarbonCarregando1.Text = "Gerando Relatórios..." & vbCr & "Aguarde..."
        FrmTelaPrincipal.StatusServidor.Text = "Pressione ESC se deseja CANCELAR a emissão do relatório"

        ' The cancel flag is cleared before the loop so that an Escape pressed earlier does not
        ' apply to this run.
        FuncoesGerais.cancelaemissaorelatorio = False

        ' DateDiff counts day boundaries and the +1 makes the range inclusive: from the 1st to the
        ' 3rd of a month gives 2 + 1 = 3 days. An end date before the start gives a count of zero
        ' or less, the loop does not run and the grid ends up empty.
        Dim dtasemana As Integer = DateDiff("d", dtainicio, dtafinal, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1

        Dim listadevisualizacao01 As New ListView


        For k = 0 To dtasemana - 1

            ' marcacaoimpar is a form-level flag set by the punch-pairing loop below and read when
            ' the row is coloured.
            marcacaoimpar = False
            Dim datadolaco As Date = dtainicio.AddDays(k)

            ' The first column holds the date as yyyyMMdd, so sorting that column as text also
            ' sorts it by date.
            Dim datapesquisa2 As String = Format(datadolaco, "yyyyMMdd")


            Dim dia As String = Mid(FuncoesGerais.Relatorios.diasemana(datadolaco.Date.DayOfWeek), 1, 3)
            Dim eferiado As Boolean = FuncoesGerais.Relatorios.Verificasedataeferiadonalista(datadolaco, listaferiados)

            CarbonCarregando1.Text = "Analisando Data..." & vbCr & datadolaco.Date

            FuncoesGerais.DoEvents()

            For cont = 0 To listadosfuncionariosAtivos.Count - 1 Step 67

                ' Fields at fixed offsets within the employee block: 0 is the code, 3 the name, 57
                ' the company, 58 the schedule code and 59 the workplace.
                Dim codfuncionario As String = listadosfuncionariosAtivos(cont)
                Dim Nomefuncionario As String = listadosfuncionariosAtivos(cont + 3)
                Dim localdetrabalho As String = listadosfuncionariosAtivos(cont + 59)
                Dim codigocarga As String = listadosfuncionariosAtivos(cont + 58)
                Dim codigoempresa As String = listadosfuncionariosAtivos(cont + 57)

                ' An empty filter (the all-companies entry) accepts every employee; otherwise only
                ' exact company code matches get a row.
                If codigoempresafiltragem = "" Or codigoempresafiltragem = codigoempresa Then

                    Dim itemnovo As New ListViewItem

                    itemnovo.Text = datapesquisa2
                    itemnovo.SubItems.Add(datadolaco)
                    itemnovo.SubItems.Add(dia)

                    itemnovo.SubItems.Add(codfuncionario)

                    itemnovo.SubItems.Add(Nomefuncionario)


                    Dim conteudodehorarios As New List(Of String)
                    Dim horatrab As String
                    Dim itens001 As ListView
                    Dim totalitens As Integer

                    Dim valorentradareal As String

                    ' The loop runs from 0 through 200 and so fills 201 "--:--" placeholders.
                    ' Unused slots among the six shown columns therefore display "--:--", and the
                    ' writes by punch index below stay inside the list.
                    Dim contadorentrada As Integer = 0
                    Do Until contadorentrada > 200
                        conteudodehorarios.Add("--:--")
                        contadorentrada += 1
                    Loop

                    Dim dadosdeinseridos As New List(Of String)

                    dadosdeinseridos = FuncoesGerais.Relatorios.Retornadadosinseridosdofuncionarionalista(listadeinseridosnoperiodo, codfuncionario)

                    ' The day's schedule code decides the no-punch cases below: "XXXX" or empty is
                    ' shown as XX:XX, and "0000" as FOLGA.
                    horatrab = FuncoesGerais.Relatorios.Retornachdodianalista(datadolaco, codigocarga, listatodosdoscargaspormes)
                    itens001 = New ListView
                    itens001 = FuncoesGerais.Relatorios.RetornaListaMarcacoes(dadosdeinseridos, codfuncionario, datadolaco, listadeajustes, localdetrabalho, horatrab, listadashorascadastradasdoshorarios, listataspreassinalados)
                    totalitens = 0
                    For linha As Integer = 0 To itens001.Items.Count - 1
                        ' Column 1 of each returned marking holds the time text, copied in order
                        ' into the placeholder slots.
                        valorentradareal = itens001.Items(linha).SubItems(1).Text
                        conteudodehorarios(linha) = valorentradareal
                        totalitens += 1
                    Next

                    ' With no punches, the six time columns are filled with a status instead.
                    ' Holiday takes priority, then the leave record, then a missing schedule, then
                    ' a day off.
                    If totalitens = 0 Then
                        Dim feriado As Boolean = False
                        If eferiado Then
                            For w = 0 To 5
                                itemnovo.SubItems.Add("FERIADO")
                            Next
                            feriado = True
                        End If

                        Dim ferias2 As List(Of String) = New List(Of String)
                        ferias2 = FuncoesGerais.Relatorios.Retornadadosdasferiasnalista(listadeFeriasdosfuncionarios, codfuncionario, datadolaco)
                        ' A leave record needs more than one field before it is used. Index 3
                        ' selects the kind, and for kind 2 the description at index 4 is cut to
                        ' six characters, or OUTROS when it is blank.
                        If ferias2.Count > 1 And feriado = False Then
                            Select Case ferias2(3)
                                Case 0

                                    For w = 0 To 5
                                        itemnovo.SubItems.Add("FERIAS")
                                    Next
                                Case 1

                                    For w = 0 To 5
                                        itemnovo.SubItems.Add("LICENC")
                                    Next
                                Case 2
                                    Dim desc_afast As String = ferias2(4)
                                    If desc_afast.Trim <> "" Then
                                        desc_afast = Mid(desc_afast, 1, 6)
                                    Else
                                        desc_afast = "OUTROS"

                                    End If
                                    For w = 0 To 5
                                        itemnovo.SubItems.Add(desc_afast)
                                    Next
                            End Select
                            feriado = True
                        End If
                        If feriado = False And (horatrab = "XXXX" Or horatrab = "") Then
                            For w = 0 To 5
                                itemnovo.SubItems.Add("XX:XX")
                            Next
                            feriado = True
                        End If

                        If feriado = False And horatrab = "0000" Then
                            For w = 0 To 5
                                itemnovo.SubItems.Add("FOLGA")
                            Next
                            feriado = True
                        End If

                        ' feriado is set by every case above (holiday, leave, no schedule, day
                        ' off); the first that matches fills the six columns and the later ones are
                        ' skipped. A day is marked FALTA or vacation only when none of them matched.
                        If feriado = False Then

                            ' The vacation check gets a second chance here: the day shows dashes
                            ' in light blue, and only a day that matches nothing at all is marked
                            ' FALTA in red.
                            If FuncoesGerais.Relatorios.VerificasedataeFERIASnalista(datadolaco, listadeFeriasdosfuncionarios, codfuncionario) Then
                                For j = 0 To 5
                                    itemnovo.SubItems.Add("-----")
                                Next
                                itemnovo.BackColor = Color.LightBlue
                                itemnovo.ForeColor = Color.White
                            Else
                                For j = 0 To 5
                                    itemnovo.SubItems.Add("FALTA")
                                Next
                                itemnovo.BackColor = Color.Red
                                itemnovo.ForeColor = Color.White
                            End If

                        End If


                    Else
                        ' Only the first six punches get columns. Any further punches are not
                        ' shown, but the loop below still counts them in the day's total.
                        itemnovo.SubItems.Add(conteudodehorarios(0))
                        itemnovo.SubItems.Add(conteudodehorarios(1))
                        itemnovo.SubItems.Add(conteudodehorarios(2))
                        itemnovo.SubItems.Add(conteudodehorarios(3))
                        itemnovo.SubItems.Add(conteudodehorarios(4))
                        itemnovo.SubItems.Add(conteudodehorarios(5))


                        Dim espacohoras As String = "00:00:00"


                        ' Punches are paired by position: the 1st, 3rd and so on are entries, and
                        ' each following one is the exit. For 08:00 and 12:00 the span is
                        ' 04:00:00, which is added to somadodia. Times in HH:mm form get ":00" so
                        ' they parse with seconds.
                        For i = 0 To totalitens - 1

                            Dim horario As String = conteudodehorarios(i)
                            If horario.Length = 5 Then
                                horario = horario.Trim & ":00"

                            End If

                            ' A slot that is not a valid time is skipped, but the position count
                            ' still advances, so the next slot keeps its place as entry or exit.
                            If IsDate(horario) Then
                                If (i + 1) Mod 2 <> 0 Then
                                    espacohoras = CDate(horario)

                                    marcacaoimpar = True

                                Else

                                    marcacaoimpar = False
                                    espacohoras = FuncoesGerais.Relatorios.Difhoras(espacohoras, CDate(horario))
                                    somadodia = FuncoesGerais.Relatorios.somahoras(somadodia, espacohoras)


                                End If
                            End If

                        Next
                    End If
                    ' A red FALTA row keeps its colour. Any other row turns yellow when
                    ' marcacaoimpar was left True by an unpaired entry, and green otherwise.
                    If Not itemnovo.BackColor = Color.Red Then
                        If marcacaoimpar Then
                            itemnovo.BackColor = Color.LightYellow
                        Else
                            itemnovo.BackColor = Color.Green
                        End If
                    End If

                    ' The total is cut to HH:mm, followed by the company code and the schedule
                    ' code, so each row ends with these three columns after the six time columns.
                    itemnovo.SubItems.Add(Mid(somadodia, 1, 5))
                    itemnovo.SubItems.Add(codigoempresa)
                    itemnovo.SubItems.Add(horatrab)


                    ' These later colour checks override the ones above; since the day-off check
                    ' runs last, a day off shows light green even during vacation.
                    If FuncoesGerais.Relatorios.VerificasedataeFERIASnalista(datadolaco, listadeFeriasdosfuncionarios, codfuncionario) Then
                        itemnovo.BackColor = Color.LightBlue

                    End If

                    If horatrab = "0000" Then itemnovo.BackColor = Color.LightGreen


                    listadevisualizacao01.Items.Add(itemnovo)

                End If
                ' somadodia is a form field that keeps adding across rows, so it is reset after
                ' every employee, including those filtered out, to keep each total to one day.
                somadodia = "00:00:00"

                cont += 1
            Next cont

        Next k

        ' Rows are built in a ListView that is never shown and then copied into the visible grid.
        ' Each item is cloned because a ListViewItem cannot belong to two ListViews at once, so
        ' adding the original would throw.
        ListaFuncionariosgeral.Items.Clear()

        CarbonCarregando1.Text = "Finalizando..."
        FuncoesGerais.DoEvents()
        For w = 0 To listadevisualizacao01.Items.Count - 1
            Dim itemnovo4 As New ListViewItem
            itemnovo4 = listadevisualizacao01.Items(w)
            ListaFuncionariosgeral.Items.Add(itemnovo4.Clone)
        Next


        CarbonCarregando1.Visible = 0
    End Sub

    Private Sub ListaFuncionariosgeral_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListaFuncionariosgeral.SelectedIndexChanged
    End Sub

    Private Sub ListaFuncionariosgeral_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListaFuncionariosgeral.ColumnClick
        If ListaFuncionariosgeral.Sorting = SortOrder.Ascending Then
            ListaFuncionariosgeral.Sorting = SortOrder.Descending
        Else
            ListaFuncionariosgeral.Sorting = SortOrder.Ascending

        End If
        ' Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object. 
        ListaFuncionariosgeral.ListViewItemSorter = New ListViewItemComparer(e.Column, ListaFuncionariosgeral.Sorting)
    End Sub

    ''' <summary>
    ''' Printing does not rebuild the grid: it prints the rows already in ListaFuncionariosgeral,
    ''' labelled with the period and company read from the combos now. If those changed after the
    ''' last refresh, the heading and the rows can disagree.
    ''' </summary>
    Private Sub cmdimprimerelatoriogeral_Click(sender As Object, e As EventArgs) Handles cmdimprimerelatoriogeral.Click

        Dim datainicio As String = combodia2.Text & "/" & Format((combomes2.SelectedIndex + 1), "0#") & "/" & comboano2.Text.Trim
        Dim datafinal As String = combodia3.Text & "/" & Format((combomes3.SelectedIndex + 1), "0#") & "/" & comboano3.Text.Trim
        ' The same date checks as the refresh apply, so an invalid period stops the print before
        ' anything is sent.
        If IsDate(datainicio) = False Then
            epErro.SetError(comboano2, "Data de Início Inválida!")
            combodia2.Focus()
            Exit Sub
        End If
        If IsDate(datafinal) = False Then
            epErro.SetError(comboano3, "Data Final Inválida!")
            combodia3.Focus()
            Exit Sub
        End If
        Dim dtainicio As DateTime = CDate(datainicio)
        Dim dtafinal As DateTime = CDate(datafinal)
        ' As in the refresh path, an entry without a dash leaves the filter empty.
        Dim codigoempresafiltragem As String = ""
        Dim posixhifen As Integer = InStr(ComboEmpresas2.Text, "-")
        If posixhifen > 0 Then
            codigoempresafiltragem = Mid(ComboEmpresas2.Text, posixhifen + 2)
        End If

        FuncoesGerais.GerarRelatoriodeListaPadrao(codigoempresafiltragem, dtainicio, dtafinal, "Relatório Geral de Marcações de Ponto", ListaFuncionariosgeral, True, "", True)

    End Sub

    Private Sub ComboEmpresas2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboEmpresas2.SelectedIndexChanged

    End Sub
End Class
