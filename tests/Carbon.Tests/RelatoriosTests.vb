Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports zalratec

''' <summary>
''' Exercises Relatorios from time arithmetic on strings, through the bank-of-hours and punch
''' ListViews built from in-memory lists, up to the HTML time-sheet read back from a freshly seeded
''' database.
''' </summary>
Public Class RelatoriosTests

    <Fact>
    Public Sub Horas_AtravessamAMeiaNoiteEPassamDe24()
        Dim relatorios As New Relatorios
        ' The interval wraps past midnight: 22:00 to 24:00 is 2h, plus 6h until 06:00, gives
        ' 08:00:00.
        Assert.Equal("08:00:00", relatorios.Difhoras("22:00:00", #6:00:00 AM#))
        Assert.Equal("00:02:00", relatorios.Difhoras("23:59:00", #12:01:00 AM#))
        ' Two periods summed, each allowed to cross midnight: 22:00 to 02:00 is 4h and 03:00 to
        ' 06:00 is 3h, so 07:00:00.
        Assert.Equal("07:00:00", relatorios.tempototalasertrabalhadoch("22:00", "02:00", "03:00", "06:00"))
        ' A blank second period ("  :  " or ":") adds nothing, leaving only 08:00 to 12:00.
        Assert.Equal("04:00:00", relatorios.tempototalasertrabalhadoch("08:00", "12:00", "  :  ", ":"))
        Dim soma As String = relatorios.somahoras("20:00:00", "06:30:00")
        ' The sum of 20:00 and 06:30 is 26:30, returned in day form: 1 day and 02:30.
        Assert.Equal("1.02:30:00", soma)
        ' The day form is unfolded back into hours, 24 + 2:30 = 26:30:00.
        Assert.Equal("26:30:00", relatorios.convertetempototalemhoras(soma))
        ' Totals above 24h are accepted: 26:30 minus 08:15 is 18:15.
        Assert.Equal("18:15", relatorios.diferencadehoras("26:30:00", "08:15:00"))
        ' The operand order is swapped and one operand has no seconds, yet the result is the same
        ' 18:15.
        Assert.Equal("18:15", relatorios.diferencadehoras("08:15:00", "26:30"))
    End Sub

    ''' <summary>
    ''' Lists as the Dados* classes return them: one employee on schedule 1, whose March 2024
    ''' roster sets CH 0001 (08-12, 13-17) on weekdays and 0000 on weekends.
    ''' </summary>
    Private Function Funcionario(codigo As String, nome As String, cargahoraria As String) As List(Of String)
        ' There are 68 empty fields, with only the positions the report reads filled: 0 code, 3
        ' name, 57, 58 schedule code and 59.
        Dim registro As List(Of String) = Enumerable.Repeat("", 68).ToList
        registro(0) = codigo : registro(3) = nome : registro(57) = "1" : registro(58) = cargahoraria : registro(59) = "0"
        Return registro
    End Function

    ''' <summary>
    ''' Builds the roster list in the order the reports index it: 31 day entries, then month, year,
    ''' schedule code and the generated key.
    ''' </summary>
    Private Function EscalaDeMarco(cargahoraria As String, ch As String) As List(Of String)
        Dim escala As New List(Of String)
        For dia = 1 To 31
            Dim semana As DayOfWeek = New Date(2024, 3, dia).DayOfWeek
            ' March 2024 starts on a Friday, so 10 days get "0000" and 21 weekdays get the CH.
            escala.Add(If(semana = DayOfWeek.Saturday Or semana = DayOfWeek.Sunday, "0000", ch))
        Next
        ' The generated key joins "032024" and the schedule code, e.g. "0320241", which later
        ' tests pass to the monthly and weekly totals.
        escala.AddRange({"3", "2024", cargahoraria, "032024" & cargahoraria})
        Return escala
    End Function

    Private Sub Marca(lista As List(Of String), funcionario As String, data As String, ParamArray horas() As String)
        For Each hora In horas
            ' Each punch adds a six-field record (code, date, hour, employee, empty, "2"). The
            ' code is the record count plus one, so codes stay sequential across calls and
            ' employees.
            lista.AddRange({CStr(lista.Count \ 6 + 1), data, hora, funcionario, "", "2"})
        Next
    End Sub

    <Fact>
    Public Sub BancoDeHoras_UmaSemanaComToleranciaFaltaEEvento()
        Dim inseridos As New List(Of String)
        Marca(inseridos, "1", "04/03/2024", "08:00", "12:00", "13:00", "17:30")
        Marca(inseridos, "1", "05/03/2024", "08:00", "12:00", "13:00", "16:00")
        Marca(inseridos, "1", "07/03/2024", "08:00", "12:00", "13:00", "17:05")
        Marca(inseridos, "1", "08/03/2024", "08:00", "12:00", "13:00", "17:00")
        Dim horarios As New List(Of String) From {"1", "0001", "#FFFFFF", "08:00", "12:00", "13:00", "17:00"}
        ' The event is keyed by code 5 and carries 02:00:00. Its row in the result is dated
        ' 07/03/2024, from the sixth field, not 08/03.
        Dim eventos As New List(Of String) From {"5", "08/03/2024", "1", "COMPENSAÇÃO", "02:00:00", "07/03/2024", "07/03/2024", "0", "9"}
        Dim vazia As New List(Of String)

        ' The same tolerance of 10 minutes lets Thursday's 17:05 count as exact. Rows with a zero
        ' balance (Thursday, Friday) and the weekend produce no line.
        Dim banco As ListView = New Relatorios().Analisabancodehoras("1", #3/4/2024#, Funcionario("1", "ANA", "1"), vazia, vazia, vazia, vazia, vazia,
                                                                       EscalaDeMarco("1", "0001"), horarios, eventos, "10/03/2024", True, True, inseridos, 10, vazia)
        ' Monday +0:30, Tuesday -1:00, Wednesday absent (not deducted), Thursday 5 min inside the
        ' tolerance, Friday exact, the event -2:00 on Thursday.
        Dim linhas = banco.Items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(3).Text & " " & item.SubItems(4).Text & " " & item.SubItems(5).Text & item.SubItems(6).Text & " " & item.SubItems(10).Text).ToList
        ' The last column is the running balance: +0:30, then -1:00 gives -0:30, the undeducted
        ' absence leaves it there, and the -2:00 event gives -2:30.
        Assert.Equal({"04/03/2024 HORAS EXTRAS (PREVISTO 08:00, TRABALHADO 08:30) +00:30:00 +00:30:00",
                      "05/03/2024 HORAS DEVEDORAS (PREVISTO 08:00, TRABALHADO 07:00) -01:00:00 -00:30:00",
                      "06/03/2024 FALTA - NÃO DESCONTADO (PREVISTO 08:00, TRABALHADO 00:00) 08:00:00 -00:30:00",
                      "07/03/2024 COMPENSAÇÃO -02:00:00 -02:30:00"}, linhas)
        ' The absence row carries the CH of the day, taken from the roster.
        Assert.Equal("0001", banco.Items(2).SubItems(9).Text)
        ' The event row exposes the event's own code.
        Assert.Equal("5", banco.Items(3).SubItems(1).Text)

        ' Only the first flag changes to False, and with it the absence is deducted.
        banco = New Relatorios().Analisabancodehoras("1", #3/4/2024#, Funcionario("1", "ANA", "1"), vazia, vazia, vazia, vazia, vazia,
                                                     EscalaDeMarco("1", "0001"), horarios, eventos, "10/03/2024", False, True, inseridos, 10, vazia)
        Assert.Equal("-", banco.Items(2).SubItems(5).Text)
        ' With the deduction the balance runs +0:30 - 1:00 - 8:00 - 2:00 = -10:30:00.
        Assert.Equal("-10:30:00", banco.Items(3).SubItems(10).Text)

        ' A punch list that begins with "ERRO" is not analysed.
        Dim erro As ListView = New Relatorios().Analisabancodehoras("1", #3/4/2024#, Funcionario("1", "ANA", "1"), vazia, vazia, vazia, vazia, vazia,
                                                                      EscalaDeMarco("1", "0001"), horarios, eventos, "10/03/2024", True, True,
                                                                      New List(Of String) From {"ERRO", "sem conexão", "5"}, 10, vazia)
        ' Its three strings come back as the ListView's items.
        Assert.Equal({"ERRO", "sem conexão", "5"}, erro.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
    End Sub

    <Fact>
    Public Sub Marcacoes_EmOrdemComOIntervaloPreAssinalado()
        Dim inseridos As New List(Of String)
        ' The punches are supplied out of order, 17:00 before 08:00, and employee 2's 09:00 must
        ' not appear.
        Marca(inseridos, "1", "04/03/2024", "17:00", "08:00")
        Marca(inseridos, "2", "04/03/2024", "09:00")
        Dim horarios As New List(Of String) From {"1", "0001", "#FFFFFF", "08:00", "12:00", "13:00", "17:00"}
        ' A pre-assigned interval whose code "3" matches the argument passed below fills the lunch
        ' gap 12:00 to 13:00.
        Dim preassinalados As New List(Of String) From {"3", "ALMOÇO", "12:00", "13:00"}
        Dim lista As ListView = New Relatorios().RetornaListaMarcacoes(inseridos, "1", #3/4/2024#, New List(Of String), "3", "0001", horarios, preassinalados)
        ' The listing is sorted by time and the interval's ends are merged among the real punches.
        Assert.Equal({"08:00", "12:00", "13:00", "17:00"}, lista.Items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(1).Text))
        Assert.Equal("PRÉ-ASSINALADO", lista.Items(1).SubItems(2).Text)
    End Sub

    ''' <summary>
    ''' Saves, through the Dados* classes, schedule 1 (CH 0001, 08-12 13-17) and schedule 2 (CH
    ''' 0002, 22-06) on the weekdays of March 2024, two employees, and their week of 04..10/03.
    ''' </summary>
    Private Function BaseDaSemana() As String
        Dim conexao As String = BancoDeTeste.NovaBase()
        Dim empresa As New Dadosempresas.empresasObj With {.codigo = 1, .razaosocial = "ZALRA COMERCIO LTDA", .fantasia = "ZALRA", .cnpj = "12.345.678/0001-90"}
        Assert.True(IsNumeric(New Dadosempresas().Gravarempresas(empresa, 2, conexao)))
        Dim horarios As New Dadoshorarios
        Assert.Equal("1", horarios.Gravarhorario(New Dadoshorarios.horariosObj With {.codigo = 1, .CH = "0001", .entrada01 = "08:00", .saida01 = "12:00", .entrada02 = "13:00", .saida02 = "17:00"}, 2, conexao))
        ' Schedule 2 is a single night period. Its second pair is blank (":"), as in the
        ' arithmetic test above.
        Assert.Equal("1", horarios.Gravarhorario(New Dadoshorarios.horariosObj With {.codigo = 2, .CH = "0002", .entrada01 = "22:00", .saida01 = "06:00", .entrada02 = ":", .saida02 = ":"}, 2, conexao))
        For Each carga In {"1", "2"}
            Dim escala As New Dadoscargapormes.cargapormesObj With {.mes = "3", .ano = "2024", .cargahoraria = CInt(carga), .codigogerado = "032024" & carga}
            Dim dias As List(Of String) = EscalaDeMarco(carga, "000" & carga)
            For dia = 1 To 31
                ' The roster object exposes one field per day, d01 to d31. They are filled by name
                ' through reflection from the list EscalaDeMarco builds.
                escala.GetType().GetField("d" & Format(dia, "00")).SetValue(escala, dias(dia - 1))
            Next
            Assert.True(IsNumeric(New Dadoscargapormes().Gravarcargaporms(escala, 2, conexao)))
        Next
        Dim funcionarios As New Dadosfuncionarios
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 1, .nome = "ANA", .codempresa = "1", .cargahoraria = "1", .PIS = "123.45678.90-1"}, 2, conexao)
        funcionarios.Gravarfuncionarios(New Dadosfuncionarios.funcionariosObj With {.codigo = 2, .nome = "BRUNO", .codempresa = "1", .cargahoraria = "2"}, 2, conexao)

        Dim inseridos As New List(Of String)
        Marca(inseridos, "1", "04/03/2024", "08:00", "12:00", "13:00", "17:30")
        ' The 07:10 punch is later disregarded as a duplicate, so the sheet shows only the four
        ' punches from 08:00.
        Marca(inseridos, "1", "05/03/2024", "07:10", "08:00", "12:00", "13:00", "16:00")
        ' Only the morning is punched on 06/03. That day becomes a holiday below, so its 4h are
        ' counted as extra.
        Marca(inseridos, "1", "06/03/2024", "08:00", "12:00")
        ' Night shift: each 22:00 entry closes at 06:00 the next day.
        Marca(inseridos, "2", "04/03/2024", "22:00")
        Marca(inseridos, "2", "05/03/2024", "06:00", "22:00")
        Marca(inseridos, "2", "06/03/2024", "06:00")
        Marca(inseridos, "2", "08/03/2024", "22:00")
        Marca(inseridos, "2", "09/03/2024", "06:00")
        For i = 0 To inseridos.Count - 6 Step 6
            ' Walks the six-field records from Marca and passes the date, hour, code and employee
            ' in the order the save call expects.
            Assert.True(New Dadosinseridos().GravarPontoInserido(1, inseridos(i + 1), inseridos(i + 2), inseridos(i), inseridos(i + 3), "", "2", "2", conexao))
        Next
        Assert.True(New Dadosdesconsiderados().GravarPontodesconsiderado(1, "05/03/2024", "07:10", "1", "1", "MARCAÇÃO DUPLICADA", "1", "2", conexao))
        ' Holiday and vacation dates are written as ddMMyyyy, while the attestation uses
        ' dd/MM/yyyy.
        Assert.Equal("1", New Dadosferiados().Gravarferiado(New Dadosferiados.feriadosObj With {.codigo = 1, .data = "06032024", .motivo = "FERIADO MUNICIPAL"}, 2, conexao))
        Assert.Equal("1", New Dadosferias().Gravarferias(New Dadosferias.feriasObj With {.codigo = 1, .codfuncionario = "1", .inicio = "07032024", .fim = "07032024", .tipo = "0"}, 2, conexao, "1", "ADMIN"))
        Dim atestado As New Dadosapresentacoes.apresentacoesObj With {.codigo = 1, .codfuncionario = "1", .descricao = "CONSULTA MÉDICA", .tipo = 0, .opcaotipo = 8,
                                                                        .motivoopcao = "ATESTADO", .datainicio = "08/03/2024", .datafim = "08/03/2024", .marcacoesefetuadas = True}
        Assert.Equal("1", New Dadosapresentacoes().Gravarapresentacoe(atestado, 2, conexao))
        Return conexao
    End Function

    Private Function Opcoes(conexao As String, pasta As String) As Relatorios.OpcoesRelatorioObj
        ' The report writes one file per employee, adding "_" and the employee code to the base
        ' HTML name. The night window 21:59:59 to 04:59:59 drives the night column.
        Dim opcoesrelatorio As New Relatorios.OpcoesRelatorioObj With {
            .tipobasedados = Str(2), .ConexaoClienteCrypt = conexao, .datainicio = #3/4/2024#, .datafim = #3/10/2024#,
            .inicionoturno = "21:59:59", .fimnoturno = "04:59:59", .caminhohtml = Path.Combine(pasta, "relatorioconvencional432024_1032024.html"),
            .exibesomadiaria = True, .adicionalnoturno = True, .atribuifolgaferiado = True, .descontadiasfalta = True, .apresentacao = True,
            .exiberesumo = True, .percentualextra50 = "50", .percentualextra100 = "100", .nomeaplicativo = "Carbon", .versaoplataforma = "1.0"}
        opcoesrelatorio.listafuncionarios = New Dadosfuncionarios().Retornadadosfuncionarios("", 2, conexao, False, True)
        Return opcoesrelatorio
    End Function

    ''' <summary>
    ''' The cells of the row that starts with the text (a date, or the bold TOTAIS).
    ''' </summary>
    Private Function Celulas(html As String, inicio As String) As List(Of String)
        ' Picks the first table row whose first cell is exactly the given text. That text is
        ' placed in the pattern as is, and "/" and "<b>" are literal in a regex.
        Dim linha As Match = Regex.Match(html, "<tr[^>]*><td[^>]*>" & inicio & "</td>.*?</tr>")
        ' The lazy capture keeps inner markup, which is why the totals cell reads "<b>TOTAIS</b>".
        Return Regex.Matches(linha.Value, "<td[^>]*>(.*?)</td>").Cast(Of Match).Select(Function(celula) celula.Groups(1).Value).ToList
    End Function

    <Fact>
    Public Sub Espelho_DoisFuncionariosNaSemanaComFeriadoFeriasDesconsideradaEJustificativa()
        Dim pasta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pasta)
        Dim retorno As List(Of String) = New Relatorios().GerarRelatorioConvencionaldePonto(Opcoes(BaseDaSemana(), pasta))

        ' The return value is flat, three entries per employee: code, name and HTML.
        Assert.Equal({"1", "ANA", "2", "BRUNO"}, {retorno(0), retorno(1), retorno(3), retorno(4)})
        Dim ana As String = File.ReadAllText(Path.Combine(pasta, "relatorioconvencional432024_1032024_1.html"))
        Assert.Equal(retorno(2), ana)
        Assert.Contains("ZALRA COMERCIO LTDA", ana)
        ' Data, Dia, 4 punches, Previsto, Trabalhado, Extras, Devedoras, Noturno, Ocorrências.
        Assert.Equal({"04/03/2024", "Seg", "08:00", "12:00", "13:00", "17:30", "08:00", "08:30", "00:30", "", "", ""}, Celulas(ana, "04/03/2024"))
        Assert.Equal({"08:00", "12:00", "13:00", "16:00", "08:00", "07:00", "", "01:00"}, Celulas(ana, "05/03/2024").Skip(2).Take(8))
        Assert.Equal({"", "04:00", "04:00", "", "", "FERIADO"}, Celulas(ana, "06/03/2024").Skip(6))
        Assert.Equal({"", "", "", "", "", "FÉRIAS"}, Celulas(ana, "07/03/2024").Skip(6))
        Assert.Equal({"08:00", "", "", "", "", "JUSTIFICATIVA: CONSULTA MÉDICA (ATESTADO)"}, Celulas(ana, "08/03/2024").Skip(6))
        ' Expected hours are 24:00 (Monday, Tuesday and Friday at 8h each). Worked hours are 8:30
        ' + 7:00 + 4:00 = 19:30, and extra hours are 0:30 + 4:00 = 4:30.
        Assert.Equal({"<b>TOTAIS</b>", "24:00", "19:30", "04:30", "01:00", "00:00", "Faltas: 0"}, Celulas(ana, "<b>TOTAIS</b>"))

        Dim bruno As String = retorno(5)
        ' The 22:00 entry closes at 06:00 the next day. The night window 22:00 to 05:00 gives
        ' 07:00 of night hours.
        Assert.Equal({"22:00", "06:00", "", "", "08:00", "08:00", "", "", "07:00"}, Celulas(bruno, "04/03/2024").Skip(2).Take(9))
        Assert.Equal({"08:00", "", "", "08:00", "", "FALTA"}, Celulas(bruno, "07/03/2024").Skip(6))
        ' Expected hours cover four days of 8h (04, 05, 07 and 08); the holiday on 06 is excluded.
        ' Three worked shifts give 24:00, the absence on Thursday gives 08:00 owed, and the night
        ' hours are 3 × 7 = 21:00.
        Assert.Equal({"<b>TOTAIS</b>", "32:00", "24:00", "00:00", "08:00", "21:00", "Faltas: 1"}, Celulas(bruno, "<b>TOTAIS</b>"))
    End Sub

    <Fact>
    Public Sub Escala_TempoTotalDoMesEDaSemana()
        Dim conexao As String = BaseDaSemana()
        ' March 2024 has 21 weekdays; its first seven days hold five of them.
        Assert.Equal("168:00:00", New Relatorios().RetornaTempoTotalDoMes("03", "2024", "0320241", 2, conexao))
        ' At 8 hours per weekday, 21 × 8 = 168 and 5 × 8 = 40.
        Assert.Equal("40:00:00", New Relatorios().RetornaTempoTotalDaSemana("03", "2024", "0320241", 2, conexao))
    End Sub

    <Fact>
    Public Sub Espelho_ParaQuandoAEmissaoECancelada()
        Dim pasta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pasta)
        Dim opcoesrelatorio = Opcoes(BancoDeTeste.NovaBase(), pasta)
        ' The in-memory record replaces the employee list, so the empty new database is enough.
        opcoesrelatorio.listafuncionarios = Funcionario("1", "ANA", "1")
        Dim relatorios As New Relatorios
        ' The cancel flag is set before the call, so emission stops with a single marker entry and
        ' no HTML file is written.
        relatorios.cancelaemissaorelatorio = True
        Assert.Equal({"CANCELADA!"}, relatorios.GerarRelatorioConvencionaldePonto(opcoesrelatorio))
        Assert.Empty(Directory.GetFiles(pasta))
    End Sub

End Class
