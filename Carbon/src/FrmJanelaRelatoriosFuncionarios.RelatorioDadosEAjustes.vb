' Builds two employee reports from the report options on this form, after checking the user's
' permission: an HTML report of employee data and a list of manually inserted clock adjustments.
' The data report takes flat string lists from the search classes, where each employee holds a
' fixed block of 68 entries, and turns them into one HTML string. That string is written to a file
' under App_Path and opened. The adjustment analysis fills the listainseridos list view, and
' Button4 then builds a standard list report from the rows that list view holds at that moment.
' The remaining handlers enable, fill or clear combos and frames as options change, often filling
' a combo only the first time it is needed.
Imports System.IO
Imports zalratec.TimeClock.Timeclock


Imports zalratec
Imports System.Drawing.Printing

Partial Public Class FrmJanelaRelatoriosFuncionarios
    Inherits Form

    ''' <summary>
    ''' Builds the employee data report by reading the options, choosing a filter type, fetching a
    ''' flat list with 68 entries per employee, and adding one HTML block per employee with the
    ''' fields the chkopcaodados boxes ask for.
    ''' </summary>
    Private Sub Cmdrelatoriodedados_Click(sender As Object, e As EventArgs) Handles Cmdrelatoriodedados.Click
        epErro.Clear()

        ' Permission 43 guards this report, and a denied user gets a message and no file.
        If Not verificaseusuariotempermissao(43) Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            CarbonCarregando1.Visible = False
            Exit Sub
        End If

        ' Base HTML font size: the report uses tamanho+1 to tamanho+3, which gives sizes 2 to 4.
        Dim tamanho As Integer = 1

        ' The single-employee option needs an existing employee code, so a bad code stops here
        ' with an error marker on the text box.
        If Optopcaorelatoriodados2.Checked = True Then
            If classebuscafuncionarios.verificasecodigofuncionariosexiste(Txtcodfuncionario.Text, tipobasedados, ConexaoClienteCrypt) = False Then
                epErro.SetError(Txtcodfuncionario, "Selecione um funcionário válido!")
                Exit Sub
            End If
        End If

        Dim incluicodigoempresa As Boolean = chkopcaodados0.Checked
        Dim mostraendereco As Boolean = chkopcaodados1.Checked
        Dim mostradatanascimento As Boolean = chkopcaodados2.Checked
        Dim mostradataadmissao As Boolean = chkopcaodados3.Checked
        Dim mostratelefones As Boolean = chkopcaodados4.Checked
        Dim mostracpf As Boolean = chkopcaodados5.Checked
        Dim mostracargo As Boolean = chkopcaodados6.Checked
        Dim mostraemail As Boolean = chkopcaodados7.Checked
        Dim mostracodigodebarras As Boolean = chkopcaodados8.Checked
        Dim mostrapis As Boolean = chkopcaodados9.Checked
        Dim mostradatademissao As Boolean = chkopcaodados10.Checked
        Dim mostracodigocargahoraria As Boolean = chkopcaodados11.Checked
        ' Despite its name, this flag (chkopcaodados12) controls the fingerprint captured / not
        ' captured line further down.
        Dim mostradatainclusao As Boolean = chkopcaodados12.Checked
        Dim mostrasetor As Boolean = chkopcaodados13.Checked

        Dim dadoscargahoraria As New zalratec.Dadoscargahorarias

        Dim empresafuncionario As String = ""
        ' The company code is the text after "-" plus one more character. For "ACME - 3", "-" is
        ' at position 6, so Mid starts at 8 and gives "3". Text without "-" leaves the code empty,
        ' which means no specific company.
        Dim ponto As Integer = InStr(comboempresas5.Text, "-")
        Dim codigoempresaalvo As String = ""
        If ponto > 0 Then
            codigoempresaalvo = Mid(comboempresas5.Text, ponto + 2)
        End If

        ' Option "10" adds the CNPJ element to the company header, and option "09" adds the
        ' date/application stamp at the end of the report.
        Dim exibeCodigoCNPJHTML As Boolean = Configuracoes.Retorna_opcao_padrao("10", App_Path)
        Dim exibeCarimboRelatorio As Boolean = Configuracoes.Retorna_opcao_padrao("09", App_Path)
        Dim empresafiltrada As String = ""

        Dim textoincluirelatorio As String
        textoincluirelatorio = "<!DOCTYPE html><html><body><br>"

        Dim classedadosempresas As New Dadosempresas

        Dim nomerel As String
        nomerel = "Relatório de Dados de Funcionários"

        Dim nomerelarquivo As String
        ' The file name is the report title with spaces and slashes removed plus ".html".
        ' WriteAllText later replaces any earlier report of the same name.
        nomerelarquivo = App_Path() & nomerel.Replace(" ", "").Replace("/", "").Replace("\", "") + ".html"

        Dim linhageral As String
        linhageral = textoincluirelatorio

        Dim cabecalho As String
        cabecalho = ""
        Dim empresalocalizada As List(Of String)
        empresalocalizada = New List(Of String)

        'verifica se uma empresa especifica foi selecionada
        If codigoempresaalvo <> "" And codigoempresaalvo <> "0" Then
            ' A specific company header is built only when its record has more than 3 entries.
            ' Otherwise empresafiltrada stays empty and the report starts with no company header.
            empresalocalizada = classedadosempresas.Retornadadosempresas(codigoempresaalvo, tipobasedados, ConexaoClienteCrypt)
            If empresalocalizada.Count > 3 Then


                Dim cabecalhoempresaatual As String
                cabecalhoempresaatual = Utilitarios.Retornacabecalhoempresanalistaempresas(codigoempresaalvo, empresalocalizada, True) 'ultimo parametro, TRUEincluicodigoCNPJ,decide se busca o CNPJ na tag de configuração HTML
                If exibeCodigoCNPJHTML = True Then cabecalhoempresaatual = CriaElementoDadosEmpresaHTML(cabecalhoempresaatual, codigoempresaalvo)


                cabecalho += cabecalhoempresaatual
                cabecalho += linhahtml
                empresafiltrada = cabecalho
            End If
        Else
            ' With no specific company, every company is loaded, so the per-employee company lines
            ' below can still be resolved.
            empresalocalizada = classedadosempresas.Retornadadosempresas("", tipobasedados, ConexaoClienteCrypt)
            If InStr(comboempresas5.Text, "TODAS AS EMPRESAS") > 0 Then
                empresafiltrada = comboempresas5.Text
            Else
                ' For a list that does not say all companies, company "1" is used for both the
                ' header and the later employee query.
                codigoempresaalvo = 1
                empresafiltrada = Utilitarios.Retornacabecalhoempresanalistaempresas(codigoempresaalvo, empresalocalizada, True) 'ultimo parametro, TRUEincluicodigoCNPJ,decide se busca o CNPJ na tag de configuração HTML
            End If
        End If


        Dim Filtro_adicional As String
        Filtro_adicional = ""

        Dim tipofiltro As Integer
        ' The filter defaults to 4 (all employees, active and inactive). Each checked option
        ' overwrites the filter, so if several were checked the last one tested here would win.
        tipofiltro = 4
        If Optopcaorelatoriodados0.Checked = True Then
            Filtro_adicional = codigoempresaalvo
            tipofiltro = 0
        End If
        If Optopcaorelatoriodados1.Checked = True Then
            Filtro_adicional = codigoempresaalvo
            tipofiltro = 1
        End If
        If Optopcaorelatoriodados2.Checked = True Then
            Filtro_adicional = Txtcodfuncionario.Text
            tipofiltro = 2
        End If
        If Optopcaorelatoriodados3.Checked = True Then
            Filtro_adicional = Combosetor.Text
            tipofiltro = 3
        End If
        ' Option 5 behaves like option 3: both filter by the sector text and use filter type 3.
        If Optopcaorelatoriodados5.Checked Then
            Filtro_adicional = Combosetor.Text
            tipofiltro = 3
        End If

        Dim parametroorderordena As String
        parametroorderordena = "codigo"
        ' Sorting defaults to "codigo". opcaoordena2 is tested last, so it wins over opcaoordena1.
        If opcaoordena1.Checked = True Then
            parametroorderordena = "nome"
        End If
        If opcaoordena2.Checked = True Then
            parametroorderordena = "cargo"
        End If


        'cabecalho do arquivo
        empresafiltrada = empresafiltrada & linhahtml

        Dim dadosfuncionarios As List(Of String)
        dadosfuncionarios = New List(Of String)
        ' Returns one flat list with 68 consecutive entries per employee, and the loop below reads
        ' it by fixed offsets from each block's start.
        dadosfuncionarios = classebuscafuncionarios.Retornadadosfiltradosdefuncionarios(tipofiltro,
                                                                                        Filtro_adicional,
                                                                                        parametroorderordena,
                                                                                        codigoempresaalvo,
                                                                                        tipobasedados,
                                                                                        ConexaoClienteCrypt)
        Dim listafotosfuncionarios As List(Of String) = New List(Of String)
        If chkincluifotos.Checked = True Then
            ' Photos are fetched once for all returned employees and then looked up by code for
            ' each employee inside the loop.
            listafotosfuncionarios = Utilitarios.Retornalistafotosfuncionarios(dadosfuncionarios, tipobasedados, ConexaoClienteCrypt)
        End If

        'informação sobre cargahoraria
        Dim cargapormesfuncionario As List(Of String) = New List(Of String)
        Dim AnoCargaHoraria As String = ComboAno.Text
        ' A blank year means the current year, the one the schedule block below fills in.
        If AnoCargaHoraria = "" Then AnoCargaHoraria = Format(Now, "yyyy")

        Dim dadoscargahorarios As List(Of String) = New List(Of String)
        ' The year's monthly schedule assignments and the full schedule table are loaded once,
        ' before the loop, and only when either schedule option is on. The per-day lookups below
        ' search these lists in memory.
        If Chkincluiturnoscargahoraria.Checked = True Or ChkHorarioResumido.Checked = True Then
            Call classebuscaCargapormes.RetornadadoscargapormesAnual(AnoCargaHoraria, cargapormesfuncionario, tipobasedados, ConexaoClienteCrypt)
            dadoscargahorarios = classebuscahorarios.Retornadadoshorarios("", tipobasedados, ConexaoClienteCrypt, False)
        End If
        ' Adds a title that describes the filter. For case 2 it uses the name label that
        ' Txtcodfuncionario_TextChanged keeps filled.
        Select Case tipofiltro
            Case 0
                empresafiltrada = empresafiltrada & "FUNCIONÁRIOS ATIVOS " & "<br>"
            Case 1
                empresafiltrada = empresafiltrada & "FUNCIONÁRIOS ATIVOS DA EMPRESA" & "<br>"
            Case 2
                empresafiltrada = empresafiltrada & "FUNCIONÁRIO: " & Txtcodfuncionario.Text & " - " & Lblnomefuncionario.Text
            Case 3
                empresafiltrada = empresafiltrada & "FUNCIONÁRIOS DO SETOR: " & "<br>" & Combosetor.Text
            Case 4
                empresafiltrada = empresafiltrada & "TODOS OS FUNCIONÁRIOS (ATIVOS E INATIVOS)" & "<br>"
        End Select

        empresafiltrada = empresafiltrada & linhahtml

        'informação sobre cargahoraria

        Dim cargapormesfuncionariodeterminado As List(Of String)

        ' Collects every employee's HTML block, which is appended to the header after the loop.
        Dim dadosfuncionariosaux As String = String.Empty

        ' The loop moves one employee at a time: indice grows by 67 at the end of the body and by
        ' 1 from Next, so it goes 0, 68, 136 and so on.
        For indice = 0 To dadosfuncionarios.Count - 1

            Dim codigoaux As String
            codigoaux = dadosfuncionarios(indice)


            Dim textofuncionarioaux As String

            ' Offset 0 is the employee code and offset 3 the name, shown in blue at size 3.
            textofuncionarioaux = "Código: " & codigoaux & "<br><font face=""" & "Courier New""" & "><font size=""" & tamanho + 2 & """ color=""blue"">" & "Nome:" & dadosfuncionarios(indice + 3) & "</font><br>"

            Dim listahoraincluidos As New List(Of String)


            If chkincluifotos.Checked = True Then
                'Inclui codigo e fotografia do usuário
                Dim Pathfoto As String = Utilitarios.RetornaSTRHTMLimagemfuncionarionalista(codigoaux, listafotosfuncionarios)

                ' With photos on, the code/name text is placed in a photo element built from the
                ' photo found for this code.
                dadosfuncionariosaux = dadosfuncionariosaux & Utilitarios.CriaElementoHTMLfotofuncionario(textofuncionarioaux, Pathfoto)
            Else
                'Inclui apenas o codigo e nome do funcionario
                dadosfuncionariosaux = dadosfuncionariosaux & textofuncionarioaux
            End If

            If mostraendereco = True Then
                'ENDEREÇO FUNCIONÁRIO
                Dim endereco As String
                'LOGRADOURO, BAIRRO,CIDADE ESTADO
                endereco = dadosfuncionarios(indice + 13) & " " & dadosfuncionarios(indice + 14)
                Dim NOMECOMPLEMENTO As String

                NOMECOMPLEMENTO = dadosfuncionarios(indice + 15)
                If NOMECOMPLEMENTO.Trim <> "" Then
                    endereco = endereco & " (" & NOMECOMPLEMENTO & ")<br>"
                End If

                endereco = endereco & vbNewLine & dadosfuncionarios(indice + 18) & ", " & dadosfuncionarios(indice + 16) & " " & Mid(dadosfuncionarios(indice + 12), 1, 2)
                endereco = endereco & vbNewLine & "CEP:" & dadosfuncionarios(indice + 11)

                dadosfuncionariosaux = dadosfuncionariosaux & "Endereço: <br>" & vbNewLine & endereco & "<br>"
            End If

            If mostradatanascimento = True Then
                'DATA DE NASCIMENTO
                dadosfuncionariosaux = dadosfuncionariosaux & "Data de Nascimento: " & dadosfuncionarios(indice + 8) & "<br>"
            End If

            If mostradataadmissao = True Then
                'DATA DE ADMISSAO
                dadosfuncionariosaux = dadosfuncionariosaux & "Data de Admissão: " & dadosfuncionarios(indice + 53) & "<br>"
            End If

            If mostratelefones = True Then
                'TELEFONE FIXO
                dadosfuncionariosaux = dadosfuncionariosaux & "Telefone: " & dadosfuncionarios(indice + 33) & "<br>"
                'TELEFONE MÓVEL
                dadosfuncionariosaux = dadosfuncionariosaux & "Celular: " & dadosfuncionarios(indice + 34) & "<br>"
            End If
            If mostracpf = True Then
                'CPF
                dadosfuncionariosaux = dadosfuncionariosaux & "CPF: " & dadosfuncionarios(indice + 4) & "<br>"
            End If
            If mostracargo = True Then
                'CARGO
                dadosfuncionariosaux = dadosfuncionariosaux & "Cargo: " & dadosfuncionarios(indice + 6) & "<br>"
            End If
            If mostraemail = True Then
                'EMAIL
                dadosfuncionariosaux = dadosfuncionariosaux & "Email: " & dadosfuncionarios(indice + 35) & "<br>"
                'EMAIL SECUNDÁRIO/CONFIRMAÇÃO DE E-MAIL
                dadosfuncionariosaux = dadosfuncionariosaux & "Email Secundário/Confirmação de Ponto: " & dadosfuncionarios(indice + 36) & "<br>"
            End If
            If mostracodigodebarras = True Then
                'CÓDIGO DE BARRAS
                dadosfuncionariosaux = dadosfuncionariosaux & "Código de Barras/Acesso: " & dadosfuncionarios(indice + 2) & "<br>"
            End If

            If mostrapis = True Then
                'PIS/NIS
                dadosfuncionariosaux = dadosfuncionariosaux & "PIS/NIS: " & dadosfuncionarios(indice + 27) & "<br>"
            End If
            If mostradatademissao = True Then
                'DATA DE DEMISSAO
                If IsDate(dadosfuncionarios(indice + 26)) Then
                    dadosfuncionariosaux = dadosfuncionariosaux & "Data de Demissão: " & dadosfuncionarios(indice + 26) & "<br>"
                End If
            End If

            Dim codigocargahorariaincluida As String
            ' Offset 58 is read whatever the options say, because the day-by-day schedule below
            ' needs it even when its code line is not shown.
            codigocargahorariaincluida = dadosfuncionarios(indice + 58)

            If mostracodigocargahoraria = True Then
                'CODIGO CARGA HORARIA
                dadosfuncionariosaux = dadosfuncionariosaux & "Código da Carga Horária(Escala Mensal): " & codigocargahorariaincluida & "<br>"
            End If

            If mostrasetor = True Then
                'SETOR
                dadosfuncionariosaux = dadosfuncionariosaux & "Setor: " & dadosfuncionarios(indice + 7) & "<br>"
            End If

            ' For the single-employee filter the company line is left out. Otherwise the company
            ' code at offset 57 is looked up in the loaded company list and printed with entries 5
            ' and 8 of its record.
            If tipofiltro <> 2 Then
                If empresalocalizada.Count > 0 Then


                    Dim codigoempresaincluida As String
                    codigoempresaincluida = dadosfuncionarios(indice + 57)


                    Dim dadosempresal As List(Of String)
                    dadosempresal = New List(Of String)
                    dadosempresal = Relatorios.Retornadadosempresanalista(codigoempresaincluida, empresalocalizada)
                    If dadosempresal.Count >= 8 Then
                        Dim codigo As String
                        Dim nomefantasia As String
                        Dim cnpj As String
                        codigo = dadosempresal(1)
                        nomefantasia = dadosempresal(5)
                        cnpj = dadosempresal(8)
                        dadosfuncionariosaux = dadosfuncionariosaux & "Empresa: " & codigoempresaincluida & " - " & nomefantasia & " CNPJ: " & cnpj & "<br>"

                    End If


                End If
            End If


            If mostradatainclusao = True Then
                ' The last entry of the block (offset 67) decides the fingerprint line: blank
                ' prints red "NÃO CAPTURADA" and anything else prints green "CAPTURADA".
                If dadosfuncionarios(indice + 67).Trim = "" Then
                    dadosfuncionariosaux = dadosfuncionariosaux & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 1 & """ color=""red"">" & "Impressão Digital NÃO CAPTURADA</font><br>"
                Else
                    dadosfuncionariosaux = dadosfuncionariosaux & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 1 & """ color=""green"">" & "Impressão Digital CAPTURADA</font><br>"
                End If
            End If

            dadosfuncionariosaux = dadosfuncionariosaux & linhahtml


            'Inclui os Horários Resumidos do Funcionário
            Dim dadoscargapormesinclusos As String = ""
            Dim horariosregistrados As List(Of String)
            ' The day-by-day table is built whenever either schedule option is on. Even when only
            ' the summary is asked for, this loop is what fills listahoraincluidos with the
            ' schedules the employee used.
            If Chkincluiturnoscargahoraria.Checked = True Or ChkHorarioResumido.Checked Then



                dadoscargapormesinclusos = dadoscargapormesinclusos & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 2 & """ color=""blue"">" & "Data    CH    Dia da Semana     Turno/Horários    </font><br>"
                dadoscargapormesinclusos = dadoscargapormesinclusos & linhahtml

                Dim mes As Integer
                ' SelectedIndex is -1 when no month is chosen, which gives 0 and falls back to the
                ' current month.
                mes = Combomes.SelectedIndex + 1

                If mes = 0 Then
                    mes = Now.Date.Month
                End If

                ' A blank year is set to the current year in the combo itself, which keeps ano in
                ' step with the year used to load cargapormesfuncionario.
                If ComboAno.Text = "" Then
                    ComboAno.Items.Add(Format(Now, "yyyy"))
                    ComboAno.Text = Format(Now, "yyyy")
                End If


                Dim ano As Integer

                ano = ComboAno.Text

                Dim ultimodiames As Date
                ' The date string is day first ("01/MM/yyyy"), and so are the per-day strings
                ' below. The implicit conversions to Date therefore need a culture that reads
                ' day/month/year.
                ultimodiames = Utilitarios.Func_Ultimo_Dia_Mes("01" & "/" & Format(mes, "0#") & "/" & ano)

                Dim diaatual As DateTime

                ' Runs once for each day of the chosen month, for example 1 to 28 for February
                ' 2023.
                For contadia = 1 To ultimodiames.Day

                    'RETORNA O CODIGO DA CARGA HORARIO UTILIZADO
                    Dim dataalvo As Date
                    dataalvo = Format(contadia, "0#") & "/" & Format(mes, "0#") & "/" & ano

                    'Retorna o codigo da carga horaria do dia
                    Dim codigocargahorariaalvo As String
                    ' Finds the schedule code that applies to this employee's assignment on this
                    ' date, then that schedule's entry in the schedule table.
                    codigocargahorariaalvo = Relatorios.Retornachdodianalista(dataalvo, codigocargahorariaincluida, cargapormesfuncionario)
                    horariosregistrados = New List(Of String)
                    'BUSCA OS CODIGOS DE HORÁRIOS ALVOS
                    horariosregistrados = Relatorios.Retornadadoshorariosnalista(codigocargahorariaalvo, dadoscargahorarios)

                    ' A usable schedule records its code for the summary and prints its entries 3
                    ' to 6 (two entry/exit pairs).
                    If codigocargahorariaalvo <> "0000" And codigocargahorariaalvo <> "" And codigocargahorariaalvo <> "XXXX" And horariosregistrados.Count > 3 Then

                        Call Relatorios.IncluirCHnalistaCHutilizados(listahoraincluidos, codigocargahorariaalvo, dadoscargahorarios)

                        'acrescenta os dados das marcações
                        Dim incluir As String
                        incluir = dataalvo & "  " & codigocargahorariaalvo & "  " & Espacoaesquerda(Relatorios.diasemana(dataalvo.DayOfWeek), 15, " ") & "  " & horariosregistrados(3) & "  " & horariosregistrados(4) & "  " & horariosregistrados(5) & "  " & horariosregistrados(6)

                        ' Spaces become &nbsp; so that HTML does not collapse them, which keeps
                        ' the columns aligned in the monospaced font.
                        dadoscargapormesinclusos = dadoscargapormesinclusos & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 1 & """ color=""black"">" & incluir.Replace(" ", "&nbsp;") & "</font><br>"


                    ElseIf codigocargahorariaalvo = "0000" Then
                        Dim incluir As String
                        incluir = dataalvo & "  " & codigocargahorariaalvo & "  " & Espacoaesquerda(Relatorios.diasemana(dataalvo.DayOfWeek), 15, " ") & "  FOLGA  FOLGA  FOLGA  FOLGA"

                        dadoscargapormesinclusos = dadoscargapormesinclusos & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 1 & """ color=""black"">" & incluir.Replace(" ", "&nbsp;") & "</font><br>"

                    Else
                        Dim incluir As String
                        incluir = dataalvo & "  " & codigocargahorariaalvo & "  " & Espacoaesquerda(Relatorios.diasemana(dataalvo.DayOfWeek), 15, " ") & "  CH NÃO SELECIONADO OU INCORRETO"

                        dadoscargapormesinclusos = dadoscargapormesinclusos & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 1 & """ color=""red"">" & incluir.Replace(" ", "&nbsp;") & "</font><br>"
                    End If
                Next

                ' The day table is added to the report only when its own option is on. With only
                ' the summary option it was built just to fill listahoraincluidos.
                If Chkincluiturnoscargahoraria.Checked = True Then
                    dadosfuncionariosaux = dadosfuncionariosaux & dadoscargapormesinclusos & linhahtml

                End If

            End If
            ' Lists each schedule the employee used in the month with its times and total working
            ' time. textofuncionarioaux is reused here, since the code/name text was already
            ' added.
            If ChkHorarioResumido.Checked = True Then


                textofuncionarioaux = linhahtml
                textofuncionarioaux = textofuncionarioaux & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 3 & """ color=""blue"">" & "Horários Contratuais do Empregado" & "</font><br>"
                textofuncionarioaux = textofuncionarioaux & linhahtml

                Dim horariosimprimir As String = "  (CH)    Entrada  Saída    Entrada  Saída    "
                horariosimprimir = "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 2 & """ color=""black"">" & horariosimprimir.Replace(" ", "&nbsp;") & "</font>" & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 2 & """ color=""green"">JORNADA</font><br>"
                textofuncionarioaux = textofuncionarioaux & horariosimprimir

                ' listahoraincluidos holds 7 entries per schedule (the +6 step plus Next's +1).
                ' Offset 1 is the code, 3 and 4 the first pair, and 5 and 6 the second pair.
                For indicei = 0 To listahoraincluidos.Count - 1
                    Dim horaextra1,
                        horaextra2 As String
                    horaextra1 = listahoraincluidos(indicei + 5)
                    horaextra2 = listahoraincluidos(indicei + 6)


                    ' A blank second pair, or one holding only ":", is replaced by five
                    ' non-breaking spaces, so the JORNADA column stays aligned.
                    If horaextra1.Replace(":", "").Trim = "" Then
                        horaextra1 = "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;"
                    End If

                    If horaextra2.Replace(":", "").Trim = "" Then
                        horaextra2 = "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;"
                    End If


                    Dim dadosjornada As List(Of String)
                    dadosjornada = New List(Of String)
                    ' The schedule's full record is fetched again from the table to compute its
                    ' total working time for the JORNADA column.
                    dadosjornada = Relatorios.Retornadadoshorariosnalista(listahoraincluidos(indicei + 1), dadoscargahorarios)

                    textofuncionarioaux = textofuncionarioaux & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 2 & """ color=""green"">" & "&nbsp;&nbsp" & listahoraincluidos(indicei + 1) & "&nbsp;&nbsp;&nbsp;&nbsp;" & listahoraincluidos(indicei + 3) & "&nbsp;&nbsp;&nbsp;&nbsp;" & listahoraincluidos(indicei + 4) & "&nbsp;&nbsp;&nbsp;&nbsp;" & horaextra1 & "&nbsp;&nbsp;&nbsp;&nbsp;" & horaextra2 & "&nbsp;&nbsp;&nbsp;&nbsp;</font><font face=""" & "Courier New""" & "><font size=""" & tamanho + 2 & """ color=""green"">" & Relatorios.Retornasomasertrabalhadach(dadosjornada) & "</font><br>"

                    indicei = indicei + 6
                Next
                dadosfuncionariosaux = dadosfuncionariosaux & textofuncionarioaux & linhahtml
            End If

            indice = indice + 67
        Next

        empresafiltrada = empresafiltrada & dadosfuncionariosaux & "<br>"
        ' The total is the list size divided by the 68-entry block size. For 136 entries this is
        ' 2, formatted as "02".
        empresafiltrada = empresafiltrada & "<font face=""" & "Courier New""" & "><font size=""" & tamanho + 3 & """ color=""blue"">Total de Registros: " & Format(Int(dadosfuncionarios.Count) / 68, "0#") & "</font><br><p>"

        If exibeCarimboRelatorio Then
            empresafiltrada = empresafiltrada & DateTime.Now & " - Aplicativo: " & nomeaplicativo & " v." & FrmSobre.lblversao.Text & " - www.suporte.example"

        End If

        linhageral = linhageral & empresafiltrada & "<font face=""" & "Courier New""" & "><font size=""" & "2""" & " color=""blue"">" & " Aplicativo: Carbon Services - " & nomeaplicativo & "v." & FrmSobre.lblversao.Text & " Emissão: " & Now & "</font><br>"

        ' The whole HTML is written in one call, and the file is then opened with the program the
        ' system associates with .html files.
        IO.File.WriteAllText(nomerelarquivo, linhageral)

        Process.Start(nomerelarquivo)

        FrmTelaPrincipal.StatusServidor.Text = "Relatório Gerado com Sucesso!"


    End Sub

    ''' <summary>
    ''' Either schedule option turns on the month/year chooser. The month and year combos are filled
    ''' only the first time they are empty, and the chooser is turned off only when both options are
    ''' off. ChkHorarioResumido_CheckedChanged uses the same logic.
    ''' </summary>
    Private Sub Chkincluiturnoscargahoraria_CheckedChanged(sender As Object, e As EventArgs) Handles Chkincluiturnoscargahoraria.CheckedChanged
        If Chkincluiturnoscargahoraria.Checked = True Or ChkHorarioResumido.Checked = True Then
            If Combomes.Items.Count = 0 Then
                preenchecombomes(Combomes)
            End If
            If ComboAno.Items.Count = 0 Then
                preenchecomboano(ComboAno)
            End If

            Combomesano.Enabled = True
        Else
            Combomesano.Enabled = False
        End If
    End Sub


    Private Sub chkopcaodados7_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcaodados7.CheckedChanged

    End Sub

    Private Sub chkopcaodados8_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcaodados8.CheckedChanged

    End Sub

    ''' <summary>
    ''' Shows or hides the report options frame on each click.
    ''' </summary>
    Private Sub Cmdopcoes_Click(sender As Object, e As EventArgs) Handles Cmdopcoes.Click

        If Frameopcoesdorelatorio.Visible = False Then
            Frameopcoesdorelatorio.Visible = True
        Else
            Frameopcoesdorelatorio.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Looks the employee up on every text change. A record with more than 4 entries shows the name
    ''' (entry 3) on an aqua background, and any other result resets the label to the prompt.
    ''' </summary>
    Private Sub Txtcodfuncionario_TextChanged(sender As Object, e As EventArgs) Handles Txtcodfuncionario.TextChanged

        Dim listadadosfuncionario As List(Of String)
        listadadosfuncionario = New List(Of String)
        listadadosfuncionario = classebuscafuncionarios.Retornadadosfuncionarios(Txtcodfuncionario.Text, tipobasedados, ConexaoClienteCrypt, False, False)
        If listadadosfuncionario.Count > 4 Then
            Lblnomefuncionario.Text = listadadosfuncionario(3)
            Lblnomefuncionario.BackColor = Color.Aqua
        Else
            Lblnomefuncionario.Text = "SELECIONE O FUNCIONÁRIO"
            Lblnomefuncionario.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Mirrors Chkincluiturnoscargahoraria_CheckedChanged, so the result does not depend on which
    ''' of the two boxes changed.
    ''' </summary>
    Private Sub ChkHorarioResumido_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHorarioResumido.CheckedChanged
        If Chkincluiturnoscargahoraria.Checked = True Or ChkHorarioResumido.Checked = True Then
            If Combomes.Items.Count = 0 Then
                preenchecombomes(Combomes)
            End If
            If ComboAno.Items.Count = 0 Then
                preenchecomboano(ComboAno)
            End If

            Combomesano.Enabled = True
        Else
            Combomesano.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Choosing the sector option fills the sector combo (subregister type 5) and the company
    ''' combo, each only the first time it is empty, and turns on both frames. Unchecking leaves
    ''' them as they are.
    ''' </summary>
    Private Sub Optopcaorelatoriodados5_CheckedChanged(sender As Object, e As EventArgs) Handles Optopcaorelatoriodados5.CheckedChanged
        If Optopcaorelatoriodados5.Checked = True Then
            If Combosetor.Items.Count = 0 Then
                Call Preenchecombosubcadastros(5,
                                               Combosetor,
                                               False,
                                               False)
            End If
            Frameescolhesetor.Enabled = True
            Frameempresa.Enabled = True
            If comboempresas5.Items.Count = 0 Then
                Call CarregaComboEmpresas(comboempresas5)
            End If

        End If
    End Sub


    ''' <summary>
    ''' When the box is checked, the day, month and year combos of set 5 are turned off, and
    ''' unchecking turns them back on.
    ''' </summary>
    Private Sub Chkdesconsidera_CheckedChanged(sender As Object, e As EventArgs) Handles Chkdesconsidera.CheckedChanged
        If Chkdesconsidera.Checked = True Then
            Combodia5.Enabled = False
            combomes5.Enabled = False
            comboano5.Enabled = False
        Else
            Combodia5.Enabled = True
            combomes5.Enabled = True
            comboano5.Enabled = True
        End If
    End Sub

    Private Sub cmdvisuallizatela_MouseDown(sender As Object, e As MouseEventArgs) Handles cmdvisuallizatela.MouseDown

    End Sub

    ''' <summary>
    ''' Permission 41 guards the adjustment analysis. An empty company code means every company is
    ''' included.
    ''' </summary>
    Private Sub CmdAnalisaDadosPontoManual_Click(sender As Object, e As EventArgs) Handles CmdAnalisaDadosPontoManual.Click

        If Not verificaseusuariotempermissao(41) Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            CarbonCarregando1.Visible = False
            Exit Sub
        End If

        Call Analisainseridos("")


    End Sub

    ''' <summary>
    ''' Fills listainseridos with the inserted clock records in the chosen period. Each record's
    ''' user and employee codes are resolved to names, and the rows can be limited to one company.
    ''' </summary>
    Private Sub Analisainseridos(codigoempresa As String)
        'VERIFICA SE AS DATAS SÃO VÁLIDAS:
        Dim datainicio As String
        Dim datafinal As String

        ' Dates are built as day/month/year from set 6 (start) and set 7 (end). A month with no
        ' selection gives "00", which fails IsDate and stops here.
        datainicio = Combodia6.Text & "/" & Format(ComboMes6.SelectedIndex + 1, "0#") & "/" & ComboAno6.Text.Trim
        datafinal = Combodia7.Text & "/" & Format(Combomes7.SelectedIndex + 1, "0#") & "/" & Comboano7.Text.Trim

        If Not IsDate(datainicio) Then
            epErro.SetError(comboano0, "Data de Início Inválida!")
            combodia0.Focus()
            Exit Sub
        End If

        If Not IsDate(datafinal) Then
            epErro.SetError(comboano1, "Data Final Inválida!")
            combodia1.Focus()
            Exit Sub
        End If


        ' The loading overlay is shown only after both dates pass, and it is hidden at the end of
        ' this method.
        Call IniciaCarbonCarregando(CarbonCarregando1, "Gerando Relatório..." & vbCr & "Aguarde...", Me.Height, Me.Width)


        Dim datainicioformatadaAlvo As Date
        datainicioformatadaAlvo = CDate(datainicio)
        Dim datafinalformatadaAlvo As Date
        datafinalformatadaAlvo = CDate(datafinal)

        Dim horariostotais As List(Of String)
        horariostotais = New List(Of String)
        ' The list view is cleared before the query, so an empty period leaves it empty.
        listainseridos.Items.Clear()

        ' horariostotais is flat with 6 entries per record: 0 is the first column, 1 the date, 2
        ' the next column, 3 the employee code, 4 the user field and 5 the record-type code.
        horariostotais = classebuscainseridos.Retornalistainseridosnoperiodo(datainicioformatadaAlvo, datafinalformatadaAlvo, tipobasedados, ConexaoClienteCrypt)
        Dim listadadosfuncionarios As List(Of String)
        listadadosfuncionarios = New List(Of String)
        ' All employees and all users are loaded once, so each record's names and company are
        ' resolved in memory.
        listadadosfuncionarios = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, False)


        Dim listausuarios As List(Of String)
        listausuarios = New List(Of String)

        listausuarios = classebuscausuarios.Retornadadosusuario("", tipobasedados, ConexaoClienteCrypt)

        For indice = 0 To horariostotais.Count - 1

            Dim dataalvo As String
            dataalvo = horariostotais(indice + 1)
            Dim codigomarcado As String
            codigomarcado = horariostotais(indice + 3)
            Dim codigoempresaalvo As String
            codigoempresaalvo = RetornaCodigoEmpresaFuncionarioNalistafuncionarios(codigomarcado, listadadosfuncionarios)

            Dim elementovalido As Boolean
            elementovalido = False


            Dim codigousuario As String

            codigousuario = horariostotais(indice + 4)
            Dim codigousuarioauxiliar As Integer
            codigousuarioauxiliar = 0
            Dim nomeusuario As String
            nomeusuario = ""
            If IsDate(dataalvo) Then


                ' Each record's date is checked again against the chosen range. Records whose date
                ' does not parse, or falls outside the range, are left out.
                If CDate(dataalvo).Date >= datainicioformatadaAlvo.Date And CDate(dataalvo).Date <= datafinalformatadaAlvo.Date Then
                    'Retorna o código numérico do usuário:

                    Dim ponto1 As Integer
                    ' The user code is the text before the first colon and must be numeric. For
                    ' "12:abc" it is 12. Without a colon or a numeric prefix the record is left
                    ' out.
                    ponto1 = InStr(codigousuario, ":")
                    If ponto1 > 0 Then
                        nomeusuario = Mid(codigousuario, 1, ponto1 - 1)
                        If IsNumeric(nomeusuario) Then
                            codigousuarioauxiliar = CInt(nomeusuario)
                            nomeusuario = RetornaNomeusuarioNalistausuarios(codigousuarioauxiliar, listausuarios)
                            elementovalido = True

                        End If

                    End If
                End If
            End If

            ' With a company filter, records whose employee resolves to another company are
            ' dropped even when they passed the checks above.
            If codigoempresa <> "" Then
                If codigoempresaalvo <> codigoempresa Then
                    elementovalido = False
                End If

            End If

            If elementovalido = True Then
                Dim itemlistainseridos As ListViewItem
                itemlistainseridos = New ListViewItem


                Dim dataexportar As String
                ' This value is computed but never added to the row.
                dataexportar = Format$(CDate(dataalvo), "yyyyMMdd")

                ' Columns in order: record column 0, numeric user code, user name, date, record
                ' column 2, employee code, employee name, raw user field, type code, type
                ' description and company code.
                itemlistainseridos.Text = horariostotais(indice)
                itemlistainseridos.SubItems.Add(codigousuarioauxiliar)
                itemlistainseridos.SubItems.Add(nomeusuario)

                itemlistainseridos.SubItems.Add(dataalvo)
                itemlistainseridos.SubItems.Add(horariostotais(indice + 2))
                itemlistainseridos.SubItems.Add(codigomarcado)
                itemlistainseridos.SubItems.Add(RetornaNomeFuncionarioNalistafuncionarios(codigomarcado, listadadosfuncionarios))
                itemlistainseridos.SubItems.Add(horariostotais(indice + 4))

                Dim codigocampo As String

                codigocampo = horariostotais(indice + 5)
                itemlistainseridos.SubItems.Add(codigocampo)

                itemlistainseridos.SubItems.Add(Relatorios.Retornatipomarcacaodescrito(codigocampo))


                itemlistainseridos.SubItems.Add(codigoempresaalvo)
                listainseridos.Items.Add(itemlistainseridos)

            End If

            ' Together with Next's +1, this moves to the next 6-entry record.
            indice = indice + 5
        Next

        listainseridos.Focus()
        CarbonCarregando1.Visible = False

    End Sub

    ''' <summary>
    ''' Builds the adjustment report from the rows currently in listainseridos. It does not reload
    ''' the list, so the rows are those from the last analysis, and the validated dates are passed
    ''' as the report period.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        'VERIFICA SE AS DATAS SÃO VÁLIDAS:
        Dim datainicio As String
        Dim datafinal As String

        ' Uses the same date sets 6 and 7 as Analisainseridos, so an invalid combination is
        ' rejected here too before any report is built.
        datainicio = Combodia6.Text & "/" & Format(ComboMes6.SelectedIndex + 1, "0#") & "/" & ComboAno6.Text.Trim
        datafinal = Combodia7.Text & "/" & Format(Combomes7.SelectedIndex + 1, "0#") & "/" & Comboano7.Text.Trim

        If Not IsDate(datainicio) Then
            epErro.SetError(comboano0, "Data de Início Inválida!")
            Combodia6.Focus()
            Exit Sub
        End If

        If Not IsDate(datafinal) Then
            epErro.SetError(comboano1, "Data Final Inválida!")
            Combodia7.Focus()
            Exit Sub
        End If

        Dim datainicioformatadaAlvo As Date
        datainicioformatadaAlvo = CDate(datainicio)
        Dim datafinalformatadaAlvo As Date
        datafinalformatadaAlvo = CDate(datafinal)


        GerarRelatoriodeListaPadrao("", datainicioformatadaAlvo, datafinalformatadaAlvo, "Relatório de Ajuste de Ponto", listainseridos, True, "", True)


    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub ChkAdicionalNoturno_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAdicionalNoturno.CheckedChanged

    End Sub

    Private Sub chkdescontafalta_CheckedChanged(sender As Object, e As EventArgs) Handles chkdescontafalta.CheckedChanged

    End Sub

    ''' <summary>
    ''' Checking fills the sector filter combo if it is empty. Unchecking clears and disables it, so
    ''' the next check reloads it.
    ''' </summary>
    Private Sub ChkFiltrasetor_CheckedChanged(sender As Object, e As EventArgs) Handles ChkFiltrasetor.CheckedChanged
        If ChkFiltrasetor.Checked = True Then
            If ComboSetorFiltragem.Items.Count = 0 Then
                Call Preenchecombosubcadastros(5,
                                               ComboSetorFiltragem,
                                               False,
                                               False)
            End If
            ComboSetorFiltragem.Enabled = True
        Else
            ComboSetorFiltragem.Items.Clear()
            ComboSetorFiltragem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each sector choice reloads the employee list with only that sector.
    ''' </summary>
    Private Sub ComboSetorFiltragem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSetorFiltragem.SelectedIndexChanged

        Call CarregaListaFuncionarios(listafuncionarios, "", ComboSetorFiltragem.Text)

    End Sub
End Class
