Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' Controle de Carga Horária (FrmCadCargaHoraria), aberto pelo menu da tela principal como o usuário logado o
''' abre: turnos, escalas mensais e seus assistentes, feriados, férias e intervalos pré-assinalados.
''' </summary>
Public Class CargaHorariaTests

    ''' <summary>
    ''' Shows the main form and clicks the given menu entry. It returns the newest
    ''' FrmCadCargaHoraria child, because several entries and the schedule generator open further
    ''' windows of that type. Last throws if none was opened.
    ''' </summary>
    Private Shared Function Abre(item As ToolStripItem) As FrmCadCargaHoraria
        Principal.Show()
        item.PerformClick()
        Return Principal.MdiChildren.OfType(Of FrmCadCargaHoraria)().Last()
    End Function

    ''' <summary>
    ''' Stores shift 1, code "0001", as 08:00-12:00 and 13:00-17:00, which is eight hours a day. The
    ''' schedules below write "0001" into days to use it.
    ''' </summary>
    Private Shared Sub GravaTurno(base As String)
        Dim turno As New Dadoshorarios.horariosObj With {.codigo = 1, .CH = "0001", .cor = "Green", .entrada01 = "08:00", .saida01 = "12:00", .entrada02 = "13:00", .saida02 = "17:00"}
        Assert.Equal("1", New Dadoshorarios().Gravarhorario(turno, 2, base))
    End Sub

    ''' <summary>
    ''' The flat list holds 35 fields per month row, with the generated code at index 34. For
    ''' example, 70 items give two rows and codes at indexes 34 and 69; integer division drops any
    ''' incomplete tail.
    ''' </summary>
    Private Shared Function Meses(base As String) As List(Of String)
        Dim linhas = New Dadoscargapormes().Retornadadoscargapormes("", 2, base)
        Return Enumerable.Range(0, linhas.Count \ 35).Select(Function(i) linhas(i * 35 + 34)).ToList()
    End Function

    ''' <summary>
    ''' Returns day number n of the month row with that generated code, at index n - 1. The asserts
    ''' use "0001" for the shift, "0000" for a day off and "XXXX" for a day never filled.
    ''' </summary>
    Private Shared Function Dia(base As String, codigogerado As String, numero As Integer) As String
        Return New Dadoscargapormes().Retornadadoscargapormesviacodigogerado(codigogerado, 2, base)(numero - 1)
    End Function

    <Fact>
    Public Sub Turnos_NovoComCorModificadoLocalizadoEExcluido()
        Dim base As String = Sessao.Entrar()
        Try
            ' This menu entry is the one these tests use to reach the shift tab.
            Dim tela = Abre(Principal.RedoToolStripMenuItem)
            tela.Cmdnovocadastroturno.PerformClick()
            ' Although the colour dialog is answered OK, the stored colour asserted below is
            ' "Black".
            Using m As New Modais(DialogResult.OK)
                tela.cmdselecionacor.PerformClick()
            End Using
            tela.txtentrada1.Text = "08:00"
            tela.txtsaida1.Text = "12:00"
            tela.txtentrada2.Text = "13:00"
            tela.txtsaida2.Text = "17:00"
            tela.cmdsalvarturno.PerformClick()
            ' The flat record is code, CH, colour and the four times, in that order.
            Assert.Equal({"1", "0001", "Black", "08:00", "12:00", "13:00", "17:00"}, New Dadoshorarios().Retornadadoshorarios("", 2, base, False))
            tela.Close()

            ' A new window is opened so that changing the shift is tested from a fresh load rather
            ' than from the state left by the insert.
            tela = Abre(Principal.RedoToolStripMenuItem)
            ' Voltar comes before Modificar so the form holds shift 1 when it is edited; only the
            ' second exit changes.
            tela.Cmdvoltarcadastroturno.PerformClick()
            tela.cmdmodificarturno.PerformClick()
            tela.txtsaida2.Text = "18:00"
            tela.cmdsalvarturno.PerformClick()
            Assert.Equal("Turno Alterado com Sucesso!", Principal.StatusServidor.Text)
            Assert.Equal("18:00", New Dadoshorarios().Retornadadoshorarios("1", 2, base, False)(6))

            tela.Cmdnovocadastroturno.PerformClick()
            ' Localizar fills ListaTurnos. Selecting row 0 and clicking it must load shift 1, as
            ' lblcodigoch shows.
            tela.cmdlocalizarturno.PerformClick()
            tela.ListaTurnos.Items(0).Selected = True
            Clica(tela.ListaTurnos)
            Assert.Equal("1", tela.lblcodigoch.Text)
            ' Yes answers the delete confirmation; after it the shift table is empty.
            Using m As New Modais(DialogResult.Yes)
                tela.cmdexcluirturno.PerformClick()
            End Using
            Assert.Empty(New Dadoshorarios().Retornadadoshorarios("", 2, base, False))
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Escala_CriadaPreenchidaDiaADiaESomadaNoMesENaSemana()
        Dim base As String = Sessao.Entrar()
        Try
            GravaTurno(base)
            Dim tela = Abre(Principal.Mnucadcargahoraria)
            tela.CmdNovo.PerformClick()
            ' Saving with no name is refused with the status message. The later save still gets
            ' code 1, so nothing was written.
            tela.CmdSalvar.PerformClick()
            Assert.Equal("Digite um nome ou descrição para identificar a Escala Mensal", Principal.StatusServidor.Text)
            tela.txtnome.Text = "ADMINISTRATIVO"
            tela.CmdSalvar.PerformClick()
            ' The stored fields are code, today's date, name and "1"; the inactive test below
            ' reads "0" at the same index.
            Assert.Equal({"1", Format(Now, "dd/MM/yyyy"), "ADMINISTRATIVO", "1"}, New Dadoscargahorarias().Retornadadoscargahorarias("", 2, base))

            ' The generated code is month and year plus the schedule code. For example, March 2024
            ' for schedule 1 gives "0320241".
            Dim mes As String = Format(Now, "MMyyyy") & "1"
            tela.listach.Items(0).Selected = True
            ' Selecting the shift before clicking days makes a clicked day take "0001", as day 2
            ' shows.
            Clica(tela.listach)
            ClicaDia(tela.calendario, New Date(Now.Year, Now.Month, 2))
            ' After cmdfolga, the next clicked day (day 3) is written as "0000". Day 4 is never
            ' clicked, so it stays "XXXX".
            tela.cmdfolga.PerformClick()
            ClicaDia(tela.calendario, New Date(Now.Year, Now.Month, 3))
            Assert.Equal({"0001", "0000", "XXXX"}, {Dia(base, mes, 2), Dia(base, mes, 3), Dia(base, mes, 4)})

            ' Both result boxes are captured in order. Only day 2 has the shift, so the month
            ' total is one eight-hour day.
            Using m As New Modais(DialogResult.OK)
                tela.cmdcalculatempotrabalhoch.PerformClick()
                tela.cmdcalculach.PerformClick()
                Assert.Equal("Tempo Total do Mês: 08:00:00" & Chr(13) & "08:00:00", m.Textos(0))
                Assert.StartsWith("Tempo Total a Ser Trabalhado: 08:00:00", m.Textos(1))
            End Using
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Escala_AssistentesSemanalEDeRodizioGravamUmMesPorLinha()
        Dim base As String = Sessao.Entrar()
        Try
            GravaTurno(base)
            Dim tela = Abre(Principal.Mnucadcargahoraria)
            tela.CmdNovo.PerformClick()
            tela.txtnome.Text = "COMERCIAL"
            tela.CmdSalvar.PerformClick()
            tela.cmdassistente.PerformClick()
            tela.ListaCH2.Items(0).Selected = True
            Clica(tela.ListaCH2)
            ' Single clicks on picsemana2 to picsemana6 and double clicks on 1 and 7 give, as the
            ' asserts show, the shift on weekdays and "0000" on Saturday and Sunday.
            For Each semana In {tela.picsemana2, tela.picsemana3, tela.picsemana4, tela.picsemana5, tela.picsemana6}
                Clica(semana)
            Next
            Clica(tela.picsemana1, duplo:=True)
            Clica(tela.picsemana7, duplo:=True)
            ' With SelectedIndex 2 and ctdnummes 1, the generator writes two rows, March and April
            ' 2024, as the next assert shows.
            tela.combomes3.SelectedIndex = 2
            tela.comboano3.Text = "2024"
            tela.ctdnummes.Value = 1
            tela.cmdgeraescala.PerformClick()
            ' 1 March 2024 is a Friday.
            Assert.Equal({"0320241", "0420241"}, Meses(base))
            ' Day 1 is a Friday (shift), days 2 and 3 are the weekend ("0000"), and day 4 is a
            ' Monday (shift).
            Assert.Equal({"0001", "0000", "0000", "0001"}, {Dia(base, "0320241", 1), Dia(base, "0320241", 2), Dia(base, "0320241", 3), Dia(base, "0320241", 4)})
            ' April has no day 31, so it stays unregistered after March's Sunday the 31st.
            Assert.Equal("XXXX", Dia(base, "0420241", 31))

            ' The generator reopens the schedule in a new window.
            tela = Principal.MdiChildren.OfType(Of FrmCadCargaHoraria)().Last()
            tela.cmdassistente.PerformClick()
            ' Tab 1 is the rotation assistant: days on, then days off, over a date range.
            tela.tabassistente.SelectedIndex = 1
            tela.ListaCH2.Items(0).Selected = True
            Clica(tela.ListaCH2)
            ' With 2 days on and 1 off from 1 May, day d works when (d - 1) mod 3 is 0 or 1. Day 3
            ' gives 2, so it is off; day 30 gives 29 mod 3 = 2, so it is off too.
            tela.txtdiastrabalho01.Text = "2"
            tela.txtdiastrabalho02.Text = "1"
            tela.txtdatainicial.Text = "01/05/2024"
            tela.txtdatafinal.Text = "31/05/2024"
            tela.cmdgerarescallatrabalho.PerformClick()
            ' Only May is added; the March and April rows from the weekly assistant stay.
            Assert.Equal({"0320241", "0420241", "0520241"}, Meses(base))
            Assert.Equal({"0001", "0001", "0000", "0001", "0000"}, {Dia(base, "0520241", 1), Dia(base, "0520241", 2), Dia(base, "0520241", 3), Dia(base, "0520241", 4), Dia(base, "0520241", 30)})
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Escala_AssistentesDeRodizioEDeCopiaDizemOErroDaBase()
        Dim base As String = Sessao.Entrar()
        Try
            GravaTurno(base)
            ' Schedule 1 and its May 2024 row exist before the window opens, so Avancar has a
            ' record to load.
            Call New Dadoscargahorarias().Gravarcargahorarias(New Dadoscargahorarias.cargahorariasObj With {.codigo = 1, .nome = "NOTURNO"}, 2, base)
            Call New Dadoscargapormes().Gravarcargaporms(New Dadoscargapormes.cargapormesObj With {.mes = 5, .ano = 2024, .cargahoraria = 1, .codigogerado = "0520241"}, 2, base)
            Dim tela = Abre(Principal.Mnucadcargahoraria)
            tela.CmdAvancar.PerformClick()
            tela.cmdassistente.PerformClick()
            tela.tabassistente.SelectedIndex = 1
            tela.ListaCH2.Items(0).Selected = True
            Clica(tela.ListaCH2)
            tela.txtdiastrabalho01.Text = "2"
            tela.txtdiastrabalho02.Text = "1"
            tela.txtdatainicial.Text = "01/06/2024"
            tela.txtdatafinal.Text = "30/06/2024"
            ' A base sai do ar antes da geração.
            ConexaoClienteCrypt = base.Replace("database=", "database=fora_")
            Using m As New Modais()
                tela.cmdgerarescallatrabalho.PerformClick()
                ' Exactly one message is expected, carrying the save error.
                Assert.StartsWith("ERRO: Não foi possível SALVAR cargaporms!", m.Textos.Single())
            End Using
            ConexaoClienteCrypt = base
            ' After the failure no June row exists; May is still the only month.
            Assert.Equal({"0520241"}, Meses(base))

            ' De volta, a base responde mas recusa gravar os meses da cópia.
            tela = Abre(Principal.Mnucadcargahoraria)
            tela.CmdAvancar.PerformClick()
            tela.cmdassistente.PerformClick()
            ' Tab 2 is the copy assistant, which duplicates the loaded schedule under a new name.
            tela.tabassistente.SelectedIndex = 2
            tela.txtnomenovacarga.Text = "NOTURNO B"
            ' The added column makes inserting the copied months fail while the base is otherwise
            ' reachable, which the status text below reports.
            Executa(base, "ALTER TABLE cargapormes ADD recusa INT NOT NULL")
            tela.cmdselecionacargahoraria.PerformClick()
            Assert.StartsWith("Erro ao Duplicar Carga Horaria ERRO: Não foi possível SALVAR cargaporms!", Principal.StatusServidor.Text)
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Escala_ExcluiUmMesQueVoltaASerPreenchidoEDepoisAEscalaInteira()
        Dim base As String = Sessao.Entrar()
        Try
            GravaTurno(base)
            Call New Dadoscargahorarias().Gravarcargahorarias(New Dadoscargahorarias.cargahorariasObj With {.codigo = 1, .nome = "NOTURNO"}, 2, base)
            ' Seventeen month rows, January 2024 to May 2025, each with every field whose name
            ' starts with "d" set to "0001".
            For mes = 0 To 16
                Dim data As Date = #1/1/2024#.AddMonths(mes)
                Dim linha As New Dadoscargapormes.cargapormesObj With {.mes = data.Month, .ano = data.Year, .cargahoraria = 1, .codigogerado = Format(data, "MMyyyy") & "1"}
                For Each campo In GetType(Dadoscargapormes.cargapormesObj).GetFields().Where(Function(c) c.Name.StartsWith("d"))
                    campo.SetValue(linha, "0001")
                Next
                Call New Dadoscargapormes().Gravarcargaporms(linha, 2, base)
            Next
            Dim tela = Abre(Principal.Mnucadcargahoraria)
            tela.CmdAvancar.PerformClick()
            ' Selecting 1 May 2024 makes the month delete act on row "0520241".
            tela.calendario.SelectDate(#5/1/2024#)
            Using m As New Modais(DialogResult.Yes)
                tela.Cmdexcluescalames.PerformClick()
            End Using
            Assert.DoesNotContain("0520241", Meses(base))
            tela.listach.Items(0).Selected = True
            Clica(tela.listach)
            ' After the month row is removed, clicking day 10 creates it again with only that day
            ' filled; day 11 stays "XXXX".
            ClicaDia(tela.calendario, #5/10/2024#)
            Assert.Equal({"0001", "XXXX"}, {Dia(base, "0520241", 10), Dia(base, "0520241", 11)})

            Using m As New Modais(DialogResult.Yes)
                tela.CmdExcluir.PerformClick()
                ' The second message counts 17 schedules: the 16 remaining rows plus May, which
                ' was recreated.
                Assert.StartsWith("FORAM ENCONTRADAS 17 ESCALAS", m.Textos(1))
            End Using
            Assert.Empty(Meses(base))
            Assert.Empty(New Dadoscargahorarias().Retornadadoscargahorarias("", 2, base))
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Escala_InativaCarregaInativaEModificadaContinuaInativa()
        Dim base As String = Sessao.Entrar()
        Try
            ' Stored inactive directly, so the form must load that state rather than set it.
            Call New Dadoscargahorarias().Gravarcargahorarias(New Dadoscargahorarias.cargahorariasObj With {.codigo = 1, .nome = "SUSPENSA", .ativo = False}, 2, base)
            Dim tela = Abre(Principal.Mnucadcargahoraria)
            tela.CmdAvancar.PerformClick()
            ' optativo1 is the option the form checks for an inactive schedule.
            Assert.True(tela.optativo1.Checked)
            tela.CmdModificar.PerformClick()
            tela.CmdSalvar.PerformClick()
            Assert.Equal("Escala Alterada com Sucesso!", Principal.StatusServidor.Text)
            ' Index 3 is still "0" after Modificar and Salvar, so saving does not reactivate the
            ' schedule.
            Assert.Equal("0", New Dadoscargahorarias().Retornadadoscargahorarias("1", 2, base)(3))
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Feriados_IncluidoListadoEExcluido()
        Dim base As String = Sessao.Entrar()
        Try
            ' This menu entry is the one these tests use for holidays.
            Dim tela = Abre(Principal.ToolStripMenuItem5)
            ClicaDia(tela.calendario2, #12/25/2024#)
            Using m As New Modais(DialogResult.Yes)
                ' The first click has no description and is refused with a single message. The Yes
                ' answers are kept for the confirmations that follow.
                tela.cmdadicionaferiado.PerformClick()
                Assert.StartsWith("Deve ser adicionado o Motivo/Descrição do Feriado.", m.Textos.Single())
                tela.txtmotivo.Text = "NATAL"
                tela.chkrepetir.Checked = True
                tela.cmdadicionaferiado.PerformClick()
                ' The stored fields are code, date, the repeat flag as "True", and the
                ' description.
                Assert.Equal({"1", "25/12/2024", "True", "NATAL"}, New Dadosferiados().Retornadadosferiados("", 2, base))

                tela.Cmdiniciarnovoferiado.PerformClick()
                tela.cmdlistaferiados.PerformClick()
                tela.Listaferiadoscadastrados.Items.Cast(Of ListViewItem).Single().Selected = True
                ' A double click loads the holiday into the form; the delete below acts on that
                ' loaded code.
                Clica(tela.Listaferiadoscadastrados, duplo:=True)
                Assert.Equal({"1", "NATAL"}, {tela.lblcodigoferiado.Text, tela.txtmotivo.Text})
                tela.cmdexcluiferiado.PerformClick()
            End Using
            Assert.Empty(New Dadosferiados().Retornadadosferiados("", 2, base))
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Ferias_DeUmFuncionarioListadaLocalizadaModificadaEExcluida()
        Dim base As String = Sessao.Entrar()
        Try
            Call New Dadosfuncionarios().Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 7, .nome = "ANA"}, 2, base)
            Dim tela = Abre(Principal.Mnucadastroferias)
            tela.ToolStripButton1.PerformClick()
            ' No employee has code 99, so the first save is refused with the first message.
            tela.txtcodfuncionario.Text = "99"
            ' No answers the question that ends the second message, so the form keeps the saved
            ' leave instead of starting a new one.
            Using m As New Modais(DialogResult.No)
                tela.CmdSalvaFerias.PerformClick()
                tela.txtcodfuncionario.Text = "7"
                ClicaDia(tela.calendarioinicial, #7/1/2024#)
                ClicaDia(tela.calendariofinal, #7/30/2024#)
                tela.txtobs.Text = "FÉRIAS 2024"
                tela.CmdSalvaFerias.PerformClick()
                Assert.Equal({"Selecione um Funcionário Válido para Adicionar o Período de Férias", "Férias Cadastradas com Sucesso!" & Chr(13) & "Deseja Iniciar um novo cadastro?"}, m.Textos)
            End Using
            ' Each leave has fields in order: code, employee, start, end, notes, then "0". The
            ' notes get a line naming the user who entered them.
            Dim gravada = New Dadosferias().Retornadadosferias("1", 2, base)
            Assert.Equal({"1", "7", "01/07/2024", "30/07/2024"}, gravada.Take(4))
            Assert.StartsWith("FÉRIAS 2024" & vbCrLf & "Lançada pelo Usuário: 1 - ", gravada(4))
            Assert.Equal("0", gravada(5))

            tela.Cmdexibeferias.PerformClick()
            ' SubItems(3) holds the start date in the listing.
            Assert.Equal("01/07/2024", tela.listaferias.Items.Cast(Of ListViewItem).Single().SubItems(3).Text)

            tela.ToolStripButton4.PerformClick()
            ' ToolStripButton4 opens a search window hosting a CarbonFind. Picking its first
            ' result opens the leave in the newest FrmCadCargaHoraria.
            Dim busca = Principal.MdiChildren.OfType(Of FrmJanelaLocaliza)().Single()
            busca.CarbonFind1.Buscar()
            DirectCast(busca.CarbonFind1.Controls.Find("cmdselecionar", True)(0), Button).PerformClick()
            tela = Principal.MdiChildren.OfType(Of FrmCadCargaHoraria)().Last()
            Assert.Equal({"1", "01/07/2024", "30/07/2024"}, {tela.lblcodigoferias.Text, tela.lblperiodoinicialferias.Text, tela.lblperiodofinalferias.Text})
            ' ToolStripButton6 enables editing. Only the end date changes, and the save with Yes
            ' rewrites the row with 20/07/2024.
            tela.ToolStripButton6.PerformClick()
            ClicaDia(tela.calendariofinal, #7/20/2024#)
            Using m As New Modais(DialogResult.Yes)
                tela.CmdSalvaFerias.PerformClick()
                Assert.Equal({"1", "7", "01/07/2024", "20/07/2024"}, New Dadosferias().Retornadadosferias("1", 2, base).Take(4))
                ' ToolStripButton7 deletes the loaded leave, so no leave remains.
                tela.ToolStripButton7.PerformClick()
            End Using
            Assert.Empty(New Dadosferias().Retornadadosferias("", 2, base))
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Ferias_ColetivasGravamOPeriodoParaTodosOsFuncionarios()
        Dim base As String = Sessao.Entrar()
        Try
            For Each funcionario In {New Dadosfuncionarios.funcionariosObj With {.codigo = 7, .nome = "ANA"}, New Dadosfuncionarios.funcionariosObj With {.codigo = 8, .nome = "BRUNO"}}
                Call New Dadosfuncionarios().Gravarfuncionarios(funcionario, 2, base)
            Next
            Dim tela = Abre(Principal.Mnucadastroferias)
            ' Collective leave writes one row per employee instead of using an employee code.
            tela.Optferiascoletivas.Checked = True
            ClicaDia(tela.calendarioinicial, #1/2/2025#)
            ClicaDia(tela.calendariofinal, #1/10/2025#)
            Using m As New Modais(DialogResult.Yes)
                tela.CmdSalvaFerias.PerformClick()
            End Using
            Dim gravadas = New Dadosferias().Retornadadosferias("", 2, base)
            Assert.Equal({"1", "7", "02/01/2025", "10/01/2025"}, gravadas.Take(4))
            ' Rows have seven fields, so the second row starts at index 7 and its notes sit at
            ' index 11.
            Assert.Equal({"2", "8", "02/01/2025", "10/01/2025"}, gravadas.Skip(7).Take(4))
            Assert.Contains("(FÉRIAS COLETIVAS)", gravadas(11))
            ' The last leave written opens in a new window.
            Assert.Equal("2", Principal.MdiChildren.OfType(Of FrmCadCargaHoraria)().Single().lblcodigoferias.Text)
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub Intervalos_IncluidoAlteradoEExcluido()
        Dim base As String = Sessao.Entrar()
        Try
            ' This menu entry is the one these tests use for breaks.
            Dim tela = Abre(Principal.CutToolStripMenuItem)
            tela.txtdescricao.Text = "ALMOÇO"
            tela.txthorainicio.Text = "12:00"
            tela.txthorafim.Text = "13:00"
            tela.cmdadicionaintervalo.PerformClick()
            Assert.Equal({"1", "ALMOÇO", "12:00", "13:00"}, New Dadospreassinalados().Retornadadopreassinalados("", 2, base))

            tela.listviewintervalos.Items.Cast(Of ListViewItem).Single().Selected = True
            ' A double click loads the break. The same add button then updates code 1 instead of
            ' adding a code 2.
            Clica(tela.listviewintervalos, duplo:=True)
            tela.txthorafim.Text = "13:30"
            tela.cmdadicionaintervalo.PerformClick()
            Assert.Equal({"1", "ALMOÇO", "12:00", "13:30"}, New Dadospreassinalados().Retornadadopreassinalados("", 2, base))

            tela.listviewintervalos.Items.Cast(Of ListViewItem).Single().Selected = True
            Clica(tela.listviewintervalos, duplo:=True)
            Using m As New Modais(DialogResult.Yes)
                tela.cmdexcluiintervalos.PerformClick()
            End Using
            Assert.Empty(New Dadospreassinalados().Retornadadopreassinalados("", 2, base))
            ' Deleting clears both the table and the list view.
            Assert.Empty(tela.listviewintervalos.Items)
        Finally
            FechaJanelas()
        End Try
    End Sub

    <Fact>
    Public Sub SemPermissao_CadaEntradaDoMenuNegaOAcesso()
        Sessao.Entrar()
        ' Permissions 10 to 14 guard schedules, shifts, holidays, leave and breaks.
        listapermissoesdousuario = Enumerable.Range(10, 5).SelectMany(Function(n) {CStr(n), "0"}).ToList()
        Try
            Principal.Show()
            Using m As New Modais()
                ' The permission list pairs codes 10 to 14 with "0", ten items in all. Each of the
                ' five entries must show the refusal once, giving five messages.
                For Each item In {Principal.Mnucadcargahoraria, Principal.RedoToolStripMenuItem, Principal.ToolStripMenuItem5, Principal.Mnucadastroferias, Principal.CutToolStripMenuItem}
                    item.PerformClick()
                Next
                Assert.Equal(Enumerable.Repeat("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", 5), m.Textos)
            End Using
            ' A refused entry may create its window, but none of them may be visible.
            Assert.DoesNotContain(Principal.MdiChildren, Function(janela) janela.Visible)
        Finally
            FechaJanelas()
            ' Cleared so the reduced permission list does not reach later tests that share this
            ' global.
            listapermissoesdousuario = Nothing
        End Try
    End Sub

End Class
