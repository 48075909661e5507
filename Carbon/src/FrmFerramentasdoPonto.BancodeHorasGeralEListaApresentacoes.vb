' Code-behind for the time-clock tools form, covering three areas: bank-of-hours entries, a batch
' bank-of-hours report for every employee, and the listing of justification presentations. Data
' comes from the classebusca* helpers as flat string lists in which each record spans a fixed
' number of entries. Loops therefore jump to the next record by adding a stride to the index
' inside a For loop. The shared flag cancelaemissaorelatorio is cleared when a batch run starts
' and set by the Escape handler, and DoEvents calls during the run let that key be processed. Rows
' of listabancodehoras keep fixed subitem positions (code, dates, description, sign, hours, user,
' timetable code), which the click, double-click and launch handlers all read back.
Imports System.Math
Imports Newtonsoft.Json
Imports MySql.Data.MySqlClient
Imports Carbon.FuncoesGerais
Imports Carbon.FuncoesPrincipais
Imports CarbonOffline.ClasseCargaHorariaFuncionarioOffline
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports zalratec

Partial Public Class FrmFerramentasdoPonto
    Inherits Form

#Region "Banco de horas"


    ''' <summary>
    ''' Asks for a new analysis start date, shows it, and records a start-of-count event. The event
    ''' goes either to the employee in Txtcodfuncionario3 or, when Chkeventoparatodos is ticked, to
    ''' every employee the lookup returns.
    ''' </summary>
    Private Sub Alteradatainicio()
        Dim teste As String
        Dim res As Integer
        res = MsgBox("Deseja alterar a DATA DE ÍNICIO da análise?", vbQuestion + vbYesNo, nomeaplicativo)
        If res = vbNo Then
            Exit Sub
        End If
        ' The prompt is prefilled with today in dd/MM/yyyy. Cancelling returns an empty string,
        ' which IsDate rejects, so nothing is changed.
        teste = InputBox("Digite a Data inicial para análise:", "Banco de Horas", Format(Now, "dd/MM/yyyy"))
        If IsDate(teste) = True Then
            Lbldataadmissao.Text = teste
            If Chkeventoparatodos.Checked = False Then
                ' In the single-employee path the event is written only for the code typed in
                ' Txtcodfuncionario3.
                If IncluiEventoInicioContagem(Txtcodfuncionario3.Text, CDate(teste)) = True Then

                End If
            Else
                'parte onde insere eventos de inicio de contagem dos funcionários para todos

                'da mensagem de alerta antes de iniciar a contagem

                res = MsgBox("Você marcou a opção para ADICIONAR evento para TODOS os funcionários!" & vbCr & "DESEJA CONTINUAR?  " & vbCr & "OBS: ESTA OPERAÇÃO NÃO PODERÁ SER DESFEITA!", vbQuestion + vbDefaultButton2 + vbYesNo, nomeaplicativo)
                ' Declining also unticks the all-employees option, so the next run defaults to a
                ' single employee.
                If res = vbNo Then
                    Chkeventoparatodos.Checked = False
                    Exit Sub
                End If

                Dim listadosfuncionariostodos As New List(Of String)
                If Chkeventoparatodos.Checked = True Then
                    ' An empty code returns every employee as one flat list, 68 entries per
                    ' employee, with the employee code as the first entry.
                    listadosfuncionariostodos = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)
                Else
                    listadosfuncionariostodos = classebuscafuncionarios.Retornadadosfuncionarios(Txtcodfuncionario3.Text, tipobasedados, ConexaoClienteCrypt, False, True)
                End If

                For ind = 0 To listadosfuncionariostodos.Count - 1
                    Dim funciona As String = listadosfuncionariostodos(ind)

                    Call IncluiEventoInicioContagem(funciona, CDate(teste))

                    ' Together with the For loop's own step of one, this moves ind 68 entries
                    ' ahead to the next employee's code, so codes are read at 0, 68, 136 and so
                    ' on.
                    ind = ind + 67
                Next
            End If

            ' Rows from an earlier analysis no longer reflect the new start event, so the grid is
            ' emptied.
            listabancodehoras.Items.Clear()
        End If

    End Sub


    Private Sub Txtdescricaobanco_TextChanged(sender As Object, e As EventArgs) Handles Txtdescricaobanco.TextChanged

    End Sub

    Private Sub Txtdescricaobanco_GotFocus(sender As Object, e As EventArgs) Handles Txtdescricaobanco.GotFocus
        ' The start-of-count entry is recognised only by this exact description text. Disabling
        ' the box keeps that description from being edited while such an entry is loaded.
        If Txtdescricaobanco.Text = "INICIO CONTAGEM BANCO DE HORAS" Then
            Txtdescricaobanco.Enabled = False
        Else
            Txtdescricaobanco.Enabled = True
        End If

    End Sub

    Private Sub listabancodehoras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listabancodehoras.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Loads a double-clicked row that holds a stored entry into the edit tab. For rows that point
    ''' to the monthly schedule, it opens the monthly workload window instead.
    ''' </summary>
    Private Sub listabancodehoras_DoubleClick(sender As Object, e As EventArgs) Handles listabancodehoras.DoubleClick
        Dim eventoseleciondo As String

        If listabancodehoras.SelectedItems.Count = 0 Then Exit Sub

        Dim itemselecionado As New ListViewItem

        itemselecionado = listabancodehoras.SelectedItems(0)

        ' Column 1 carries the stored entry code. The comparison below converts it to a number, so
        ' rows whose code is 0 or less fall to the Else branch.
        eventoseleciondo = itemselecionado.SubItems(1).Text


        If eventoseleciondo > 0 Then
            Lblcodigobanco.Text = eventoseleciondo
            lbldatacadastroevento.Text = itemselecionado.SubItems(2).Text
            TxtDatadoevento.Text = itemselecionado.SubItems(3).Text
            Txtdescricaobanco.Text = itemselecionado.SubItems(4).Text
            txthoras.Text = itemselecionado.SubItems(6).Text

            Dim tempsitu As String
            tempsitu = itemselecionado.SubItems(5).Text

            ' Column 5 holds the sign. "-" selects the negative option; anything else, including
            ' an empty cell, selects the positive one.
            If tempsitu = "-" Then
                optsaldonegativo.Checked = True
            Else
                optsaldopositivo.Checked = True
            End If

            ' Column 8 holds the code of the user who recorded the entry. The name label is
            ' blanked rather than looked up.
            lblcodusuariologado.Text = itemselecionado.SubItems(8).Text
            lblnomeusuario.Text = ""
            cmdexcluirbancodehoras.Enabled = True
            ' Unlocking the text boxes and enabling delete makes the loaded entry editable.
            ' Cmdinserenovoevento does the same but leaves delete off, because no record exists
            ' yet.
            DesTravarTxts(Me)

            TxtDatadoevento.Focus()
            TabBancodehoras.SelectedIndex = 1
        Else
            ' The monthly workload window opens on the date from column 3.
            If InStr(itemselecionado.SubItems(4).Text, "VERIFIQUE A ESCALA MENSAL") > 0 Then
                'pode ser carga mensal
                FrmTelaPrincipal.JanelaControleCargaHoraria(cargahorariafuncionario, 0, itemselecionado.SubItems(3).Text)
            End If

        End If
    End Sub


    Private Sub Cmdinserenovoevento_Click(sender As Object, e As EventArgs) Handles Cmdinserenovoevento.Click
        ' "Novo Cadastro" in the code label marks an unsaved record. Cmdlancafalta passes the same
        ' literal as the code to SalvarRegistroBancodeHoras when it creates a new entry.
        Lblcodigobanco.Text = "Novo Cadastro"
        lbldatacadastroevento.Text = Format(Now, "dd/MM/yyyy")
        TxtDatadoevento.Text = Format(Now, "dd/MM/yyyy")
        Txtdescricaobanco.Text = ""

        ' A new entry starts at zero hours with the positive sign, stamped with today's date and
        ' the logged-in user.
        txthoras.Text = "00:00:00"
        optsaldopositivo.Checked = True
        lblcodusuariologado.Text = CodigoUsuarioLogado
        lblnomeusuario.Text = NomeUsuarioLogado
        TabBancodehoras.SelectedIndex = 1
        cmdexcluirbancodehoras.Enabled = False
        DesTravarTxts(Me)

    End Sub

#End Region

#Region "Ferramentas do Ponto"
    ''' <summary>
    ''' The delete, resend and justification buttons are usable only while a marking is selected.
    ''' </summary>
    Private Sub listamarcacoes_Click(sender As Object, e As EventArgs) Handles listamarcacoes.Click
        If listamarcacoes.SelectedItems.Count = 0 Then
            cmdexcluiselecionado.Enabled = False
            cmdreenviaconfirmacao.Enabled = False
            cmdemitejustificativa.Enabled = False
            Exit Sub
        End If
        cmdexcluiselecionado.Enabled = True
        cmdreenviaconfirmacao.Enabled = True
        cmdemitejustificativa.Enabled = True

    End Sub

    Private Sub FrmFerramentasdoPonto_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case (e.KeyCode)
            ' Escape is the cancel key for long runs. It sets the shared flag that
            ' GerarBancodehorasparatodos_Click reads, and it restores the tabs, loader and
            ' employee box that the run disabled or hid.
            Case Keys.Escape
                TabFerramentas.Enabled = True
                cancelaemissaorelatorio = True
                CarbonCarregando1.Visible = False
                Txtcodfuncionario3.Enabled = True
                Txtcodfuncionario3.Focus()
        End Select
    End Sub

#End Region

#Region "Apresentações"


    Private Sub cmdlistaapresentacoes_Click(sender As Object, e As EventArgs) Handles cmdlistaapresentacoes.Click
        ListarAPresentacoes()

    End Sub

    ''' <summary>
    ''' Loads the justification presentations for the employee in txtcodfuncionario2 (the label
    ''' reads all employees when the code is empty). It then validates the search range and lists
    ''' the records whose period overlaps that range.
    ''' </summary>
    Private Sub ListarAPresentacoes()
        Dim listadodados As New List(Of String)

        ' Each record spans 11 entries: 0 code, 2 codasssinado, 3 name, 5 type, 6 custom title, 7
        ' start, 8 end, 9 the flag shown as S/N, and 10 the value shown next to it.
        listadodados = classebuscaapresentacoes.Retornadadosapresentacoesdofuncionario(txtcodfuncionario2.Text, tipobasedados, ConexaoClienteCrypt)
        epErro.Clear()

        If IsDate(txtdatabusca.Text) = False Then
            epErro.SetError(txtdatabusca, "Data Inicial Inválida!")
            Exit Sub
        End If

        ' An empty final date, or one holding only the bare mask "/  /", defaults to today.
        If txtbuscafinal.Text.Trim = "" Or txtbuscafinal.Text.Trim = "/  /" Then
            txtbuscafinal.Text = Format(Now, "dd/MM/yyyy")
        End If

        If IsDate(txtbuscafinal.Text) = False Then
            epErro.SetError(txtbuscafinal, "Data Final Inválida!")
            Exit Sub
        End If

        If txtcodfuncionario2.Text.Trim = "" Then
            Txtnomefuncionario2.Text = "TODOS OS FUNCIONÁRIOS"
        End If

        listaapresentacoes.Items.Clear()

        Dim dtinicio As Date
        Dim dtfinal As Date
        Dim dtinicio_a As Date
        Dim dtfinal_a As Date

        ' Assigning the text to a Date converts it with the current culture, which IsDate has
        ' already accepted above.
        dtinicio = txtdatabusca.Text
        dtfinal = txtbuscafinal.Text
        For ind = 0 To listadodados.Count - 1
            Dim justificativa As String
            justificativa = listadodados(ind)

            Dim itemnovo As New ListViewItem

            Dim finicio As String
            Dim ffinal As String
            Dim codasssinado As String

            ' These offsets are counted from ind, the first entry of the current record.
            finicio = listadodados(ind + 7)
            ffinal = listadodados(ind + 8)
            codasssinado = listadodados(ind + 2)
            ' A bad start date stops the listing with a message box. A bad end date instead writes
            ' to the main status bar and opens that record for correction. In both cases the rows
            ' already added stay, and no sorter is assigned.
            If IsDate(finicio) = False Then
                MsgBox("Data Inicial inválida!" & vbCr & "Código da Apresentação: " & justificativa & vbCr & "Favor Ajustar.", vbInformation, nomeaplicativo)
                Exit Sub
            End If
            dtinicio_a = CDate(finicio)
            If IsDate(ffinal) = False Then
                FrmTelaPrincipal.StatusServidor.Text = "Data inválida! Favor Ajustar! Código da Apresentação de Justificativa: " & justificativa
                CarregadadosJustificativa(justificativa)
                Exit Sub
            End If
            dtfinal_a = CDate(ffinal)


            ' A record is kept if it starts on or before the search end and ends on or after the
            ' search start. For a search from 01/03 to 31/03, a record from 25/02 to 02/03 is
            ' kept, and one from 01/04 to 05/04 is not.
            If dtinicio_a <= dtfinal AndAlso dtfinal_a >= dtinicio Then

                Dim nome As String
                Dim situ As String
                Dim situcor As String
                Dim headeroutros As String
                Dim tipojust As Integer
                Dim expurgo As String
                Dim expurgobol As Boolean

                expurgo = listadodados(ind + 10)
                nome = listadodados(ind + 3)
                ' Convert.ToInt16 throws if the type field is not numeric.
                tipojust = Convert.ToInt16(listadodados(ind + 5))
                headeroutros = listadodados(ind + 6)
                situcor = listadodados(ind + 9)
                expurgobol = False
                ' Field 9 counts as set for "True", "1" or "-1", which covers both Boolean text
                ' and numeric truth values.
                If situcor = "True" Or situcor = "1" Or situcor = "-1" Then

                    expurgobol = True
                End If
                situ = ""
                ' Types 0 to 3 share one label, type 8 shows the record's own title from field 6,
                ' and any other number gets a generic label.
                Select Case tipojust
                    Case 0, 1, 2, 3
                        situ = "Falta-Período"
                    Case 4
                        situ = "Atraso Autorizado"
                    Case 5
                        situ = "Folga Autorizada"
                    Case 6
                        situ = "Banco de Horas"
                    Case 7
                        situ = "Atestado"
                    Case 8
                        situ = headeroutros
                    Case 9
                        situ = "Falta-Dia Único"
                    Case 10
                        situ = "Atraso-Dia Único"
                    Case Else
                        situ = "Outras Justificativas"
                End Select


                Dim itemcv As New ListViewItem
                ' The start date's Ticks becomes the row text. That is column 0, the column handed
                ' to the comparer at the end together with descending order.
                Dim teste As String = dtinicio_a.Ticks
                Dim testecorr As String
                If expurgobol = True Then
                    testecorr = "S"
                Else
                    testecorr = "N"
                End If

                ' Subitem order matters, because AbreJustificativaSelecionada reads the
                ' presentation code back from column 1.
                itemcv.Text = teste
                itemcv.SubItems.Add(justificativa)
                itemcv.SubItems.Add(finicio)
                itemcv.SubItems.Add(ffinal)
                itemcv.SubItems.Add(nome)
                itemcv.SubItems.Add(situ)
                itemcv.SubItems.Add(testecorr)
                itemcv.SubItems.Add(expurgo)
                itemcv.SubItems.Add(codasssinado)
                itemcv.SubItems.Add(Txtnomefuncionario2.Text)
                itemcv.SubItems.Add(CStr(tipojust))
                itemcv.SubItems.Add(listadodados(ind + 1))
                itemcv.SubItems.Add(listadodados(ind + 5))
                itemcv.SubItems.Add(CStr(expurgobol))
                listaapresentacoes.Items.Add(itemcv)
            End If

            ' Together with the loop's own step, this advances 11 entries to the next record.
            ind = ind + 10
        Next
        listaapresentacoes.ListViewItemSorter = New ListViewItemComparer(0, SortOrder.Descending)

    End Sub
    Private Sub listaapresentacoes_DoubleClick(sender As Object, e As EventArgs) Handles listaapresentacoes.DoubleClick
        AbreJustificativaSelecionada()
    End Sub

    ''' <summary>
    ''' Opens the selected presentation in the registration frame, using the code in its column 1.
    ''' </summary>
    Private Sub AbreJustificativaSelecionada()

        If listaapresentacoes.SelectedItems.Count = 0 Then Exit Sub

        Dim Codigouser As String
        Dim itemselecionado As New ListViewItem

        Codigouser = listaapresentacoes.SelectedItems(0).SubItems(1).Text
        itemselecionado = listaapresentacoes.SelectedItems(0)


        lblcodigo.Text = Codigouser
        CarregadadosJustificativa(Codigouser)
        framelocalizaapresentacao.Visible = False
        framecadastroapresentacoes.Visible = True

    End Sub

    Private Sub cmdbreapresentacao_Click(sender As Object, e As EventArgs) Handles cmdbreapresentacao.Click
        AbreJustificativaSelecionada()
    End Sub

    ''' <summary>
    ''' Leaving the search frame returns to the registration frame without loading any record.
    ''' </summary>
    Private Sub cmdsaiapresentacao_Click(sender As Object, e As EventArgs) Handles cmdsaiapresentacao.Click
        framelocalizaapresentacao.Visible = False
        framecadastroapresentacoes.Visible = True

    End Sub


    Private Sub cmdimprimir_Click(sender As Object, e As EventArgs) Handles cmdimprimir.Click

        ' Entry 57 of the employee lookup is passed in the position where the batch report passes
        ' codempresatmp.
        GerarRelatoriodeListaPadrao(classebuscafuncionarios.Retornadadosfuncionarios(txtcodfuncionario2.Text, tipobasedados, ConexaoClienteCrypt, False, False)(57), Nothing, Nothing, "Apresentações de Justificativa por Funcionário", listaapresentacoes, False, "Funcionário: " & txtcodfuncionario2.Text & " - " & Txtnomefuncionario2.Text, True)

    End Sub

#End Region

    Private Sub listabancodehoras_KeyDown(sender As Object, e As KeyEventArgs) Handles listabancodehoras.KeyDown


    End Sub

    Private Sub optopcaoatestado7_CheckedChanged(sender As Object, e As EventArgs) Handles optopcaoatestado7.CheckedChanged

    End Sub

    ''' <summary>
    ''' Choosing this option turns the full-day option off and blocks it. Any other choice
    ''' re-enables it but does not tick it again.
    ''' </summary>
    Private Sub optopcaoatestado6_CheckedChanged(sender As Object, e As EventArgs) Handles optopcaoatestado6.CheckedChanged

        If optopcaoatestado6.Checked = True Then
            chkabonadia.Enabled = False
            chkabonadia.Checked = False
        Else
            chkabonadia.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The explanatory label is visible only while chkabonadia is ticked.
    ''' </summary>
    Private Sub chkinseremarcacoes_CheckedChanged(sender As Object, e As EventArgs) Handles chkabonadia.CheckedChanged
        If chkabonadia.Checked = True Then
            lblinfoinsere.Visible = True
        Else
            lblinfoinsere.Visible = False
        End If
    End Sub

    Private Sub Txtdatalimite_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles Txtdatalimite.MaskInputRejected

    End Sub
    ''' <summary>
    ''' Taking focus makes the limit date editable even if the form's fields were locked.
    ''' </summary>
    Private Sub Txtdatalimite_GotFocus(sender As Object, e As EventArgs) Handles Txtdatalimite.GotFocus
        Txtdatalimite.Enabled = True
        Txtdatalimite.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Runs the bank-of-hours analysis for each employee in turn, optionally inserting a
    ''' start-of-count event first. It then either shows each report on screen or builds one
    ''' combined HTML file. Shared data such as companies, holidays, vacations, pre-marks, schedules
    ''' and timetables is loaded once; per-employee lists are loaded inside the loop.
    ''' </summary>
    Private Sub GerarBancodehorasparatodos_Click(sender As Object, e As EventArgs) Handles GerarBancodehorasparatodos.Click

        epErro.Clear()
        cancelaemissaorelatorio = False

        ' The initial date is validated here only when a start event will be inserted. Otherwise
        ' an invalid date is replaced below by the date one month ago.
        If Chklancainicial.Checked = True Then
            If IsDate(Txtdataeventonicial.Text) = False Then
                epErro.SetError(Txtdataeventonicial, "Data inválida!")
                Exit Sub
            End If
        End If

        Dim emitetelabanco As Boolean

        emitetelabanco = Chkemitetela.Checked

        epErro.Clear()
        TabFerramentas.Enabled = False
        CarbonCarregando1.IniciaTelaCarregando(App_Path() & "Carregando.gif", "Analisando Banco de Horas")
        CarbonCarregando1.Visible = True
        ' DoEvents repaints the loader and lets Escape set cancelaemissaorelatorio during the long
        ' loads.
        Call DoEvents()

        Dim listadodadosemp As New List(Of String)
        listadodadosemp = classebuscaempresas.Retornadadostodososempresasativos(tipobasedados, ConexaoClienteCrypt)


        Dim listadodadosferiados As New List(Of String)
        listadodadosferiados = Classebuscaferiados.Retornadadosferiados("", tipobasedados, ConexaoClienteCrypt)

        Dim listadodadosferias As New List(Of String)
        listadodadosferias = classebuscaFerias.Retornadadosferias("", tipobasedados, ConexaoClienteCrypt)

        Dim listadopreassinalados As New List(Of String)
        listadopreassinalados = classebuscaassinalados.Retornadadopreassinalados("", tipobasedados, ConexaoClienteCrypt)


        CarbonCarregando1.Text = "Analisando Banco de Horas..." & vbCr & "Escalas de Trabalho..."
        Call DoEvents()
        Dim listadodeescalas As New List(Of String)

        If IsDate(Txtdataeventonicial.Text) = False Then
            Txtdataeventonicial.Text = Format(Now.AddMonths(-1), "dd/MM/yyyy")
        End If

        ' Monthly schedules are loaded year by year, from the start date's year up to the current
        ' year, all appended to the same list. A start of 15/11/2022 in 2024 loads 2022, then 2023
        ' and 2024. A start year later than the current one loads only that year, because the loop
        ' then runs zero times.
        Dim anoescala As String = CDate(Txtdataeventonicial.Text).Year
        Dim anoatual As String = Now.Year

        'faz a busca da escala mensal com a data fornecida menos um mês como base inicial
        classebuscacargapormes.RetornadadoscargapormesAnual(anoescala, listadodeescalas, tipobasedados, ConexaoClienteCrypt)


        If anoescala <> anoatual Then
            For indanos As Integer = 1 To anoatual - anoescala
                Dim anotemp As Integer = anoescala + indanos
                classebuscacargapormes.RetornadadoscargapormesAnual(anotemp, listadodeescalas, tipobasedados, ConexaoClienteCrypt)
            Next
        End If


        Dim listadadoshorarios As New List(Of String)
        listadadoshorarios = classebuscahorarios.Retornadadoshorarios("", tipobasedados, ConexaoClienteCrypt, False)

        Dim listadebancodehoras As New List(Of String)
        ' Before this all-employee list is used, it is replaced inside the loop by the list for
        ' one employee.
        listadebancodehoras = classebuscabancodehoras.Retornadadosbancodehoras("", tipobasedados, ConexaoClienteCrypt)

        ' On cancel the Escape handler has already restored the tabs and loader, so only the
        ' status text is set here.
        If cancelaemissaorelatorio = True Then
            FrmTelaPrincipal.StatusServidor.Text = "Emissão Cancelada"
            Exit Sub
        End If

        Dim datalimite As String
        datalimite = Txtdatalimite.Text

        ' Without a valid limit date, the analysis runs up to yesterday.
        If IsDate(datalimite) = False Then
            datalimite = Now.AddDays(-1)
        End If

        Dim listafuncionarios As New List(Of String)
        listafuncionarios = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)

        ' Employee records are 68 entries long, so this value plus the loop's step of one lands on
        ' the next employee code.
        Const indsomafuncionarios As Integer = 67
        Dim dataevento As String
        dataevento = Txtdataeventonicial.Text

        Dim htmlbancodehoras As String = ""
        For indfunc = 0 To listafuncionarios.Count - 1
            ' The start event is inserted inside the loop, so each employee gets it just before
            ' their own analysis.
            If Chklancainicial.Checked = True Then
                IncluiEventoInicioContagem(listafuncionarios(indfunc), CDate(dataevento))
            End If

            Dim codfuncionario As String

            codfuncionario = listafuncionarios(indfunc)

            ' Writing the code into Txtcodfuncionario3 makes the status text, the HTML heading and
            ' Cmdlancafalta refer to this employee. The name is taken from Txtnomefuncionario3 as
            ' it stands.
            Txtcodfuncionario3.Text = codfuncionario

            ''''''''''''''''''''''''''prosseguir a emissão
            CarbonCarregando1.Text = "Analisando Banco de Horas..." & vbCr & codfuncionario & " - " & Txtnomefuncionario3.Text
            Call DoEvents()

            Dim mostrafaltas As Boolean
            Dim autoreabonorelatofaltas As Boolean

            mostrafaltas = chkfaltabanco.Checked
            ' Option "42" from the settings under App_Path supplies the autoreabonorelatofaltas
            ' argument of the analysis.
            autoreabonorelatofaltas = Configuracoes.Retorna_opcao_padrao("42", App_Path)


            Dim listadobancoespecificoinseridos As New List(Of String)
            Dim dadosinseridosclasse As New Dadosinseridos
            listadobancoespecificoinseridos = dadosinseridosclasse.Retornalistainseridosporfuncionario(codfuncionario, tipobasedados, ConexaoClienteCrypt)

            Dim listadobancoespecificos As New List(Of String)
            listadobancoespecificos =
                classebuscadesconsiderados.Retornalistadesconsideradosporfuncionario(codfuncionario, tipobasedados, ConexaoClienteCrypt)

            listadebancodehoras = classebuscabancodehoras.RetornadadosbancodehorasporFuncionario(codfuncionario, tipobasedados, ConexaoClienteCrypt)

            Dim listadadodeapresentacoespoieriodo As New List(Of String)
            listadadodeapresentacoespoieriodo = classebuscaapresentacoes.Retornadadosapresentacoes("", tipobasedados, ConexaoClienteCrypt)


            listabancodehoras.Items.Clear()

            ' Relatorios.Analisabancodehoras returns a ListView whose rows are cloned into
            ' listabancodehoras. Cloning is needed because a ListViewItem can belong to only one
            ' ListView at a time.
            Dim analisabancohoras = Relatorios.Analisabancodehoras(codfuncionario, lbldataadmissao.Text, listafuncionarios, listadodadosemp,
                                      listadobancoespecificos, listadodadosferiados, listadodadosferias,
                                      listadopreassinalados, listadodeescalas, listadadoshorarios, listadebancodehoras, datalimite, mostrafaltas, autoreabonorelatofaltas, listadobancoespecificoinseridos, Int(Lblminutostoleranciabancodehoras.Text), listadadodeapresentacoespoieriodo)


            For cont = 0 To analisabancohoras.Items.Count - 1
                listabancodehoras.Items.Add(analisabancohoras.Items(cont).Clone)
            Next

            Dim somaatual(1) As String
            If cancelaemissaorelatorio = True Then
                ' A cancel during the analysis jumps to the end of the procedure, so HTML already
                ' built for earlier employees is not saved. The Escape handler has already
                ' restored the UI.
                GoTo pula
            End If


            If listabancodehoras.Items.Count > 0 Then

                ' An error comes back as a first row whose text is ERRO, with the details in the
                ' text of the next two rows. The run then stops for all remaining employees.
                If listabancodehoras.Items(0).Text = "ERRO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "ERRO: " & listabancodehoras.Items(1).Text & " " & listabancodehoras.Items(2).Text
                    TabFerramentas.Enabled = True
                    CarbonCarregando1.Visible = False
                    Exit Sub
                End If


                somaatual(0) = "00:00:00"
                somaatual(1) = "00:00:00"

                ' Credit hours (sign "+") accumulate in element 0 and debit hours ("-") in element
                ' 1; rows with any other sign are skipped. A sum containing a dot is passed
                ' through convertetempototalemhoras before the next row is added.
                For ind = 0 To listabancodehoras.Items.Count - 1
                    Dim eventos As String
                    Dim itemseleciondo As New ListViewItem
                    itemseleciondo = listabancodehoras.Items(ind)

                    eventos = itemseleciondo.SubItems(2).Text
                    Dim horasnum As String = itemseleciondo.SubItems(6).Text

                    Dim tempsitu As String
                    tempsitu = itemseleciondo.SubItems(5).Text

                    If tempsitu = "+" Then
                        somaatual(0) = somahoras(somaatual(0), horasnum)
                        If InStr(somaatual(0), ".") > 0 Then
                            somaatual(0) = convertetempototalemhoras(somaatual(0))
                        End If

                    ElseIf tempsitu = "-" Then
                        somaatual(1) = somahoras(somaatual(1), horasnum)
                        If InStr(somaatual(1), ".") > 0 Then
                            somaatual(1) = convertetempototalemhoras(somaatual(1))
                        End If
                    End If
                Next
            End If

            ' With no rows, both totals stay Nothing. VB treats Nothing as equal to Nothing, so
            ' the comparison below gives a neutral balance.
            lblhorasextras.Text = somaatual(0)
            lblhorasdevedoras.Text = somaatual(1)
            If somaatual(0) <> somaatual(1) Then
                ' The totals are compared as integers after removing the colons, so 12:30:00
                ' becomes 123000 and 08:15:00 becomes 81500. The smaller total is then subtracted
                ' from the larger one, and the sign is prefixed here.
                If Int(somaatual(0).Replace(":", "")) > Int(somaatual(1).Replace(":", "")) Then
                    Dim eh As String = Relatorios.diferencadehoras(somaatual(0), somaatual(1))
                    lblsaldoatual.Text = "+" & eh
                Else
                    Dim beh As String = Relatorios.diferencadehoras(somaatual(1), somaatual(0))
                    lblsaldoatual.Text = "-" & beh
                End If

                ' The status text and colour follow the sign just written into lblsaldoatual.
                If InStr(lblsaldoatual.Text, "-") > 0 Then
                    lblstatussaldo.Text = "Negativo"
                    lblstatussaldo.ForeColor = Color.Red
                    lblsaldoatual.ForeColor = Color.Red
                Else
                    lblstatussaldo.Text = "Positivo"
                    lblstatussaldo.ForeColor = Color.Green
                    lblsaldoatual.ForeColor = Color.Green

                End If
            Else
                lblstatussaldo.Text = "Neutro"
                lblsaldoatual.Text = "00:00:00"

                lblstatussaldo.ForeColor = Color.Blue
                lblsaldoatual.ForeColor = Color.Blue

            End If

            ' Each employee gets an HTML heading with both totals and the final balance, passed as
            ' the text above the table. The HTML that GerarRelatoriodeListaPadrao returns is
            ' appended to the combined report.
            Dim orientacao = "<font face=""Arial""><font size=""4"" color=""blue"">Funcionário: " & Txtcodfuncionario3.Text & " - " & Txtnomefuncionario3.Text & "</font><br>"
            orientacao = orientacao & "<font face=""Arial""><font size=""3"" color=""black"">SALDO GERAL</font><br>"

            orientacao = orientacao & "<font face=""Arial""><font size=""2"" color=""red"">Total de Horas DEVEDORAS:" & lblhorasdevedoras.Text & "</font><br>"
            orientacao = orientacao & "<font face=""Arial""><font size=""2"" color=""green"">Total de Horas EXTRAS:" & lblhorasextras.Text & "</font><br>"
            If UCase(lblstatussaldo.Text) = "POSITIVO" Then
                orientacao = orientacao & "<font face=""Arial""><font size=""2"" color=""green"">SALDO FINAL :" & lblsaldoatual.Text & " (" & lblstatussaldo.Text & ")</font><br>"
            Else
                orientacao = orientacao & "<font face=""Arial""><font size=""2"" color=""red"">SALDO FINAL :" & lblsaldoatual.Text & " (" & lblstatussaldo.Text & ")</font><br>"
            End If
            htmlbancodehoras += GerarRelatoriodeListaPadrao(codempresatmp, Nothing, Nothing, "Banco de Horas", listabancodehoras, False, orientacao, emitetelabanco) & "<br><br>"

            indfunc = indfunc + indsomafuncionarios
        Next


        ' When reports go to the screen, no file is written. Otherwise all employees' HTML goes
        ' into one timestamped file under App_Path, which is then opened with the default program.
        If emitetelabanco = False Then

            Dim caminhorelato As String = App_Path() & "BancodeHorasGeral" & Format(Now, "ddMMyyyHHmm") & ".html"

            IO.File.WriteAllText(caminhorelato, htmlbancodehoras)

            Process.Start(caminhorelato)
            FrmTelaPrincipal.StatusServidor.Text = "Relatório(s) Emitido(s) com Sucesso!"

        End If

        TabFerramentas.Enabled = True
        CarbonCarregando1.Visible = False

pula:

    End Sub

    ''' <summary>
    ''' Books the selected uncounted absence into the bank of hours. The timetable coded in column 9
    ''' gives the hours that day should have had, and they are saved as a new entry dated with the
    ''' row's date. Only a numeric result from the save leads to locking the fields and re-running
    ''' the analysis through CliqueAnalisabanco.
    ''' </summary>
    Private Sub Cmdlancafalta_Click(sender As Object, e As EventArgs) Handles Cmdlancafalta.Click
        If listabancodehoras.SelectedItems.Count = 0 Then Exit Sub

        Dim totalcawork As String = "00:00:00"
        Dim itemdobanco As New ListViewItem
        itemdobanco = listabancodehoras.SelectedItems(0)

        Dim data As String = itemdobanco.SubItems(3).Text
        Dim codeventocarbon As String = itemdobanco.SubItems(9).Text

        Dim listadohorarios As New List(Of String)

        listadohorarios = classebuscahorarios.Retornadadoshorarios(codeventocarbon, tipobasedados, ConexaoClienteCrypt, True)
        totalcawork = Relatorios.Retornasomasertrabalhadach(listadohorarios)

        Dim banco As String

        banco = SalvarRegistroBancodeHoras("Novo Cadastro", Txtcodfuncionario3.Text, totalcawork, "COMPENSAÇÃO EM BANCO DE HORAS", False, data)
        If IsNumeric(banco) = True Then
            TravarTxts(Me)
            listabancodehoras.Items.Clear()
            Call CliqueAnalisabanco()
        End If

    End Sub

    ''' <summary>
    ''' Cmdlancafalta is enabled only for rows whose description contains NÃO DESCONTADO, which are
    ''' the rows it is meant to book.
    ''' </summary>
    Private Sub listabancodehoras_Click(sender As Object, e As EventArgs) Handles listabancodehoras.Click

        If listabancodehoras.SelectedItems.Count = 0 Then Exit Sub

        Dim itemdobanco As New ListViewItem
        itemdobanco = listabancodehoras.SelectedItems(0)

        Dim codeventocarbon As String = itemdobanco.SubItems(1).Text
        If InStr(itemdobanco.SubItems(4).Text, "NÃO DESCONTADO") > 0 Then
            Cmdlancafalta.Enabled = True
        Else
            Cmdlancafalta.Enabled = False
        End If



    End Sub


End Class
