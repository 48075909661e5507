Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' Report and time-calculation engine: the conventional time-sheet (espelho de ponto), the hour
''' bank, and the time arithmetic and list look-ups used by the clock-in, schedule and report
''' screens. The lists are the flat List(Of String) records of the Dados* classes, read by fixed
''' stride: funcionarios 68, empresas 75, horarios 7, cargapormes 35, inseridos 6,
''' desconsiderados 7, feriados 4, ferias 7, apresentacoes 11, bancodehoras 9, preassinalados 4.
''' </summary>
Public Class Relatorios

    ''' <summary>
    ''' Set to True (Escape on the report window) to stop GerarRelatorioConvencionaldePonto, which
    ''' checks it before every employee and every day. The callers clear it before a run.
    ''' </summary>
    Public cancelaemissaorelatorio As Boolean = False

    Private Utilitarios As New Utilitarios

    ''' <summary>
    ''' Options of one run of GerarRelatorioConvencionaldePonto, filled by the report window from
    ''' its check boxes and the INI options.
    ''' </summary>
    Public Class OpcoesRelatorioObj
        Public tipobasedados As String = String.Empty
        Public ConexaoClienteCrypt As String = String.Empty
        Public datainicio As Date
        Public datafim As Date
        ' Night window limits as "HH:mm:ss", one second before the configured times, so 22:00
        ' arrives as "21:59:59".
        Public inicionoturno As String = String.Empty
        Public fimnoturno As String = String.Empty
        Public caminhopastapdf As String = String.Empty
        Public caminhohtml As String = String.Empty
        ' 68-field employee records, one after another.
        Public listafuncionarios As New List(Of String)
        Public imprimelogo As Boolean
        Public bancodehoras As Boolean
        Public apresentacao As Boolean
        Public incluisetor As Boolean
        Public incluicargo As Boolean
        Public opcaoch As Boolean
        Public exibesomadiaria As Boolean
        Public atribuifolgaferiado As Boolean
        Public verificatolerancia As Boolean
        Public tempotolerancia As Integer
        Public exiberesumo As Boolean
        Public controleHEeDevedora As Boolean
        Public descontadiasfalta As Boolean
        Public diferenciahe As Boolean
        Public separafolgaeferiado As Boolean
        Public percentualextra50 As String = String.Empty
        Public percentualextra100 As String = String.Empty
        Public percentualfolga As String = String.Empty
        Public adicionalnoturno As Boolean
        Public contadorpagina As Boolean
        Public nomeaplicativo As String = String.Empty
        Public versaoplataforma As String = String.Empty
        Public descontadiafaltabanco As Boolean
        ' Index of the font-size combo: 0 small to 3 huge.
        Public tamanhofonte As Integer
        Public modobancoresumido As Boolean
        Public toleranciabancodehoras As Integer
        ' "1" turns on the daily analysis: worked time above temposintetico is extra at
        ' percentualsintetico percent.
        Public tiposintetico As String = String.Empty
        Public temposintetico As String = String.Empty
        Public percentualsintetico As String = String.Empty
        Public sinalizaatrasos As Boolean
        ' Minutes of tolerance for the first entry and for the return from the break.
        Public tempoatraso01 As String = String.Empty
        Public tempoatraso02 As String = String.Empty
    End Class

    ''' <summary>
    ''' What one day of one employee comes to. Times are in seconds.
    ''' </summary>
    Private Class DiaPonto
        Public data As Date
        Public ch As String = String.Empty
        Public horario As New List(Of String)
        Public marcacoes As New List(Of String)
        Public previsto As Long
        Public trabalhado As Long
        Public noturno As Long
        Public folga As Boolean
        Public feriado As Boolean
        Public ferias As New List(Of String)
        Public semescala As Boolean
        Public falta As Boolean
        Public abonado As Boolean
        Public justificativa As String = String.Empty
        Public usouproximo As Boolean
    End Class

#Region "Relatório convencional (espelho de ponto)"

    ''' <summary>
    ''' Builds one HTML time-sheet per employee of opcoes.listafuncionarios for every day from
    ''' datainicio to datafim, writes each one beside caminhohtml (in caminhopastapdf when a folder
    ''' was chosen) under the name of caminhohtml plus "_" and the employee code, and returns
    ''' code, name and HTML for each employee, three items apiece. Item 0 is "NAOSELECIONADO" when
    ''' no employee came, "ERRODADOSFUNCIONARIO: ..." when data could not be read, and
    ''' "CANCELADA!" when cancelaemissaorelatorio turned True.
    ''' </summary>
    Public Function GerarRelatorioConvencionaldePonto(opcoes As OpcoesRelatorioObj) As List(Of String)
        Dim retorno As New List(Of String)
        Try
            If opcoes.listafuncionarios Is Nothing OrElse opcoes.listafuncionarios.Count = 0 Then
                retorno.Add("NAOSELECIONADO")
                Return retorno
            End If
            If opcoes.listafuncionarios(0) = "ERRO" Then
                retorno.Add("ERRODADOSFUNCIONARIO: " & opcoes.listafuncionarios(1))
                Return retorno
            End If

            ' Str() leaves a leading space in front of the number.
            Dim tipobase As Integer = CInt(Val(opcoes.tipobasedados))
            Dim conexao As String = opcoes.ConexaoClienteCrypt
            Dim datainicio As Date = opcoes.datainicio.Date
            Dim datafim As Date = opcoes.datafim.Date

            ' The day after the period is read too, for a night shift that ends there.
            Dim listainseridos As List(Of String) = New Dadosinseridos().Retornalistainseridosnoperiodo(datainicio, datafim.AddDays(1), tipobase, conexao)
            Dim listadesconsiderados As List(Of String) = New Dadosdesconsiderados().Retornalistadesconsideradosnoperiodo(datainicio, datafim.AddDays(1), tipobase, conexao)
            Dim listaferiados As List(Of String) = New Dadosferiados().Retornadadosferiados("", tipobase, conexao)
            Dim listaferias As List(Of String) = New Dadosferias().Retornadadosferias("", tipobase, conexao)
            Dim listaapresentacoes As List(Of String) = New Dadosapresentacoes().Retornadadosapresentacoes("", tipobase, conexao)
            Dim listapreassinalados As List(Of String) = New Dadospreassinalados().Retornadadopreassinalados("", tipobase, conexao)
            Dim listahorarios As List(Of String) = New Dadoshorarios().Retornadadoshorarios("", tipobase, conexao, False)
            Dim listaempresas As List(Of String) = New Dadosempresas().Retornadadosempresas("", tipobase, conexao)
            Dim listaescalas As New List(Of String)
            For ano As Integer = datainicio.Year To datafim.AddDays(1).Year
                Call New Dadoscargapormes().RetornadadoscargapormesAnual(ano, listaescalas, tipobase, conexao)
            Next
            For Each lista As List(Of String) In {listainseridos, listadesconsiderados, listaferiados, listaferias, listaapresentacoes, listahorarios, listaempresas}
                If lista.Count > 0 AndAlso lista(0) = "ERRO" Then
                    retorno.Add("ERRODADOSFUNCIONARIO: " & lista(1))
                    Return retorno
                End If
            Next
            ' Retornadadopreassinalados reports a failure as one "ERRO..." item.
            If listapreassinalados.Count = 1 AndAlso Mid(listapreassinalados(0), 1, 4) = "ERRO" Then
                retorno.Add("ERRODADOSFUNCIONARIO: " & listapreassinalados(0))
                Return retorno
            End If

            ' The night window comes one second early ("21:59:59" for 22:00).
            Dim inicionoturno As Long = segundosdehoras(opcoes.inicionoturno) + 1
            Dim fimnoturno As Long = segundosdehoras(opcoes.fimnoturno) + 1
            If Not opcoes.adicionalnoturno Then
                inicionoturno = 0
                fimnoturno = 0
            End If

            Dim totalfuncionarios As Integer = opcoes.listafuncionarios.Count \ 68
            Dim pagina As Integer = 0
            For indice As Integer = 0 To opcoes.listafuncionarios.Count - 68 Step 68
                If cancelaemissaorelatorio Then
                    retorno.Clear()
                    retorno.Add("CANCELADA!")
                    Return retorno
                End If
                pagina += 1
                Dim funcionario As List(Of String) = opcoes.listafuncionarios.GetRange(indice, 68)

                Dim html As String = GerarEspelhodoFuncionario(opcoes, funcionario, tipobase, conexao, datainicio, datafim, inicionoturno, fimnoturno,
                                                               listainseridos, listadesconsiderados, listaferiados, listaferias, listaapresentacoes,
                                                               listapreassinalados, listaescalas, listahorarios, listaempresas, pagina, totalfuncionarios)
                If html Is Nothing Then
                    retorno.Clear()
                    retorno.Add("CANCELADA!")
                    Return retorno
                End If

                Dim pasta As String = opcoes.caminhopastapdf
                If pasta = "" Then pasta = Path.GetDirectoryName(opcoes.caminhohtml)
                Dim arquivo As String = Path.Combine(pasta, Path.GetFileNameWithoutExtension(opcoes.caminhohtml) & "_" & funcionario(0) & ".html")
                File.WriteAllText(arquivo, html)

                retorno.Add(funcionario(0))
                retorno.Add(funcionario(3))
                retorno.Add(html)
            Next
            If retorno.Count = 0 Then retorno.Add("NAOSELECIONADO")
            Return retorno
        Catch ex As Exception
            retorno.Clear()
            retorno.Add("ERRODADOSFUNCIONARIO: " & ex.Message)
            Return retorno
        End Try
    End Function

    ''' <summary>
    ''' The HTML time-sheet of one employee; Nothing when the run was cancelled.
    ''' </summary>
    Private Function GerarEspelhodoFuncionario(opcoes As OpcoesRelatorioObj, funcionario As List(Of String), tipobase As Integer, conexao As String,
                                               datainicio As Date, datafim As Date, inicionoturno As Long, fimnoturno As Long,
                                               listainseridos As List(Of String), listadesconsiderados As List(Of String), listaferiados As List(Of String),
                                               listaferias As List(Of String), listaapresentacoes As List(Of String), listapreassinalados As List(Of String),
                                               listaescalas As List(Of String), listahorarios As List(Of String), listaempresas As List(Of String),
                                               pagina As Integer, totalpaginas As Integer) As String
        Dim codigofuncionario As String = funcionario(0)
        Dim codigoempresa As String = funcionario(57)
        Dim cargahoraria As String = funcionario(58)
        Dim codigopreassinalado As String = funcionario(59)

        ' Each day is worked out first, so the number of punch columns is known before the table.
        Dim dias As New List(Of DiaPonto)
        Dim ignoraprimeira As Boolean = False
        Dim datadolaco As Date = datainicio
        Do While datadolaco <= datafim
            Application.DoEvents()
            If cancelaemissaorelatorio Then Return Nothing
            Dim dia As DiaPonto = AnalisaDia(codigofuncionario, cargahoraria, codigopreassinalado, datadolaco, listainseridos, listadesconsiderados,
                                             listaferiados, listaferias, listapreassinalados, listaescalas, listahorarios, listaapresentacoes,
                                             opcoes.atribuifolgaferiado, ignoraprimeira, inicionoturno, fimnoturno)
            dias.Add(dia)
            ignoraprimeira = dia.usouproximo
            datadolaco = datadolaco.AddDays(1)
        Loop
        Dim colunasmarcacoes As Integer = 4
        For Each dia As DiaPonto In dias
            If dia.marcacoes.Count > colunasmarcacoes Then colunasmarcacoes = dia.marcacoes.Count + (dia.marcacoes.Count Mod 2)
        Next

        Dim tamanho As Integer = 8 + 2 * Math.Max(0, Math.Min(3, opcoes.tamanhofonte))
        Dim tolerancia As Long = 0
        If opcoes.verificatolerancia Then tolerancia = opcoes.tempotolerancia * 60
        Dim limitesintetico As Long = 0
        If opcoes.tiposintetico.Trim = "1" Then limitesintetico = segundosdehoras(opcoes.temposintetico)
        Dim atraso01 As Long = Val(opcoes.tempoatraso01) * 60
        Dim atraso02 As Long = Val(opcoes.tempoatraso02) * 60

        Dim html As New StringBuilder
        html.Append("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>Espelho de Ponto - " & funcionario(3) & "</title></head><body>" & vbCrLf)
        html.Append("<div style=""page-break-after:always;font-family:Arial;font-size:" & tamanho & "pt"">" & vbCrLf)

        ' Company header, with the logo (photo type 3 of the company) when asked.
        Dim cabecalho As String = Utilitarios.Retornacabecalhoempresanalistaempresas(codigoempresa, listaempresas, True)
        If opcoes.imprimelogo Then
            Dim logomarca As String = Utilitarios.RetornaSTRHTMLimagemempresa(codigoempresa, tipobase, conexao)
            If logomarca <> "" Then cabecalho = Utilitarios.CriaElementoEmpresaHTMLcomLogomarca(cabecalho, logomarca)
        End If
        html.Append(cabecalho & vbCrLf & "<hr>" & vbCrLf)
        html.Append("<center><b><font size=""4"" color=""blue"">ESPELHO DE PONTO</font></b></center>" & vbCrLf & "<hr>" & vbCrLf)
        html.Append("Funcionário: " & codigofuncionario & " - " & funcionario(3) & "<br>" & vbCrLf)
        If funcionario(27).Trim <> "" Then html.Append("PIS: " & funcionario(27) & "<br>" & vbCrLf)
        If opcoes.incluicargo Then html.Append("Cargo: " & funcionario(6) & "<br>" & vbCrLf)
        If opcoes.incluisetor Then html.Append("Setor: " & funcionario(7) & "<br>" & vbCrLf)
        html.Append("Carga Horária (Escala): " & cargahoraria & "<br>" & vbCrLf)
        html.Append("Período: " & Format(datainicio, "dd/MM/yyyy") & " a " & Format(datafim, "dd/MM/yyyy") & "<br>" & vbCrLf & "<hr>" & vbCrLf)

        html.Append("<table border=""1"" cellspacing=""0"" cellpadding=""2"" style=""border-collapse:collapse;font-family:Courier New;font-size:" & tamanho & "pt"">" & vbCrLf)
        html.Append("<tr><th>Data</th><th>Dia</th>")
        If opcoes.opcaoch Then html.Append("<th>CH</th>")
        For coluna As Integer = 1 To colunasmarcacoes
            If coluna Mod 2 <> 0 Then html.Append("<th>Ent." & (coluna + 1) \ 2 & "</th>") Else html.Append("<th>Saí." & coluna \ 2 & "</th>")
        Next
        html.Append("<th>Previsto</th>")
        If opcoes.exibesomadiaria Then html.Append("<th>Trabalhado</th>")
        html.Append("<th>Extras</th><th>Devedoras</th>")
        If opcoes.adicionalnoturno Then html.Append("<th>Noturno</th>")
        html.Append("<th>Ocorrências</th></tr>" & vbCrLf)

        Dim totalprevisto, totaltrabalhado, totalnoturno, totaldevedoras As Long
        Dim extrasnormais, extrassinteticas, extrasfolga, extrasferiado As Long
        Dim diasfalta As Integer = 0
        For Each dia As DiaPonto In dias
            Dim saldo As Long = saldododia(dia, tolerancia)
            Dim extras As Long = 0
            Dim devedoras As Long = 0
            Dim ocorrencias As New List(Of String)
            Dim cor As String = ""

            If dia.feriado Then ocorrencias.Add("FERIADO")
            If dia.folga Then ocorrencias.Add("FOLGA")
            If dia.ferias.Count > 0 Then ocorrencias.Add(descricaoferias(dia.ferias))
            If dia.semescala And dia.marcacoes.Count > 0 Then ocorrencias.Add("SEM ESCALA")
            If dia.falta Then
                diasfalta += 1
                ocorrencias.Add("FALTA")
                cor = " style=""color:red"""
                ' In temporal mode the missed day is owed as hours; otherwise it counts only as a
                ' day of absence.
                If opcoes.descontadiasfalta Then devedoras = dia.previsto
            ElseIf saldo < 0 Then
                devedoras = -saldo
            ElseIf saldo > 0 Then
                extras = saldo
                If dia.previsto = 0 And dia.feriado Then
                    extrasferiado += extras
                ElseIf dia.previsto = 0 And dia.folga Then
                    extrasfolga += extras
                Else
                    ' Above the daily limit of the trade-union agreement, the rest is extra at
                    ' percentualsintetico.
                    Dim acimadolimite As Long = 0
                    If limitesintetico > 0 Then acimadolimite = Math.Min(extras, Math.Max(0, dia.trabalhado - limitesintetico))
                    extrassinteticas += acimadolimite
                    extrasnormais += extras - acimadolimite
                End If
            End If
            If dia.marcacoes.Count Mod 2 <> 0 Then ocorrencias.Add("MARCAÇÃO ÍMPAR")
            If opcoes.sinalizaatrasos AndAlso atrasado(dia, atraso01, atraso02) Then
                ocorrencias.Add("ATRASO")
                cor = " style=""background-color:#FFC0C0"""
            End If
            If dia.justificativa <> "" And opcoes.apresentacao Then ocorrencias.Add(dia.justificativa)

            totalprevisto += dia.previsto
            totaltrabalhado += dia.trabalhado
            totalnoturno += dia.noturno
            totaldevedoras += devedoras

            html.Append("<tr" & cor & "><td>" & Format(dia.data, "dd/MM/yyyy") & "</td><td>" & Mid(diasemana(dia.data.DayOfWeek), 1, 3) & "</td>")
            If opcoes.opcaoch Then html.Append("<td>" & dia.ch & "</td>")
            For coluna As Integer = 0 To colunasmarcacoes - 1
                If coluna < dia.marcacoes.Count Then html.Append("<td>" & dia.marcacoes(coluna) & "</td>") Else html.Append("<td></td>")
            Next
            html.Append("<td>" & horasdacelula(dia.previsto) & "</td>")
            If opcoes.exibesomadiaria Then html.Append("<td>" & horasdacelula(dia.trabalhado) & "</td>")
            html.Append("<td>" & horasdacelula(extras) & "</td><td>" & horasdacelula(devedoras) & "</td>")
            If opcoes.adicionalnoturno Then html.Append("<td>" & horasdacelula(dia.noturno) & "</td>")
            html.Append("<td>" & String.Join(" / ", ocorrencias) & "</td></tr>" & vbCrLf)
        Next
        Dim totalextras As Long = extrasnormais + extrassinteticas + extrasfolga + extrasferiado

        html.Append("<tr><td colspan=""" & 2 + colunasmarcacoes + If(opcoes.opcaoch, 1, 0) & """><b>TOTAIS</b></td>")
        html.Append("<td>" & formatahoras(totalprevisto, False) & "</td>")
        If opcoes.exibesomadiaria Then html.Append("<td>" & formatahoras(totaltrabalhado, False) & "</td>")
        html.Append("<td>" & formatahoras(totalextras, False) & "</td><td>" & formatahoras(totaldevedoras, False) & "</td>")
        If opcoes.adicionalnoturno Then html.Append("<td>" & formatahoras(totalnoturno, False) & "</td>")
        html.Append("<td>Faltas: " & diasfalta & "</td></tr>" & vbCrLf & "</table>" & vbCrLf)

        If opcoes.exiberesumo Then
            html.Append("<hr>" & vbCrLf & "<b>RESUMO</b><br>" & vbCrLf)
            html.Append("Horas Previstas: " & formatahoras(totalprevisto, False) & "<br>" & vbCrLf)
            html.Append("Horas Trabalhadas: " & formatahoras(totaltrabalhado, False) & "<br>" & vbCrLf)
            If opcoes.diferenciahe Then
                html.Append("Horas Extras " & opcoes.percentualextra50 & "%: " & formatahoras(extrasnormais, False) & "<br>" & vbCrLf)
            Else
                html.Append("Horas Extras: " & formatahoras(extrasnormais, False) & "<br>" & vbCrLf)
            End If
            If limitesintetico > 0 Then
                html.Append("Horas Extras acima de " & formatahoras(limitesintetico, False) & " diárias " & opcoes.percentualsintetico & "%: " & formatahoras(extrassinteticas, False) & "<br>" & vbCrLf)
            End If
            If opcoes.separafolgaeferiado Then
                If opcoes.diferenciahe Then
                    html.Append("Horas em Folgas " & opcoes.percentualfolga & "%: " & formatahoras(extrasfolga, False) & "<br>" & vbCrLf)
                    html.Append("Horas em Feriados " & opcoes.percentualextra100 & "%: " & formatahoras(extrasferiado, False) & "<br>" & vbCrLf)
                Else
                    html.Append("Horas em Folgas: " & formatahoras(extrasfolga, False) & "<br>" & vbCrLf)
                    html.Append("Horas em Feriados: " & formatahoras(extrasferiado, False) & "<br>" & vbCrLf)
                End If
            ElseIf opcoes.diferenciahe Then
                html.Append("Horas em Folgas/Feriados " & opcoes.percentualextra100 & "%: " & formatahoras(extrasfolga + extrasferiado, False) & "<br>" & vbCrLf)
            Else
                html.Append("Horas em Folgas/Feriados: " & formatahoras(extrasfolga + extrasferiado, False) & "<br>" & vbCrLf)
            End If
            html.Append("Total de Horas Extras: " & formatahoras(totalextras, False) & "<br>" & vbCrLf)
            html.Append("Horas Devedoras: " & formatahoras(totaldevedoras, False) & "<br>" & vbCrLf)
            html.Append("Dias de Falta: " & diasfalta & "<br>" & vbCrLf)
            If opcoes.controleHEeDevedora Then
                html.Append("Saldo (Extras - Devedoras): " & formatahoras(totalextras - totaldevedoras, False) & "<br>" & vbCrLf)
            End If
            If opcoes.adicionalnoturno Then
                html.Append("Horas Noturnas (" & formatahoras(inicionoturno, False) & " às " & formatahoras(fimnoturno, False) & "): " & formatahoras(totalnoturno, False) & "<br>" & vbCrLf)
            End If
        End If

        If opcoes.bancodehoras Then
            html.Append(GerarBancodoFuncionario(opcoes, funcionario, tipobase, conexao, datainicio, datafim, listaferiados, listaferias,
                                                listaapresentacoes, listapreassinalados, listahorarios, listaempresas))
        End If

        html.Append("<hr>" & vbCrLf & "<br><br>________________________________________<br>Assinatura do Funcionário<br><br>" & vbCrLf)
        If opcoes.contadorpagina Then
            html.Append("<font size=""1"">Emissão: " & Format(Now, "dd/MM/yyyy HH:mm") & " - Página " & pagina & " de " & totalpaginas & "</font><br>" & vbCrLf)
        End If
        html.Append("<font size=""1"" color=""blue"">Aplicativo: " & opcoes.nomeaplicativo & " v." & opcoes.versaoplataforma & "</font>" & vbCrLf)
        html.Append("</div></body></html>" & vbCrLf)
        Return html.ToString
    End Function

    ''' <summary>
    ''' The hour-bank block of one employee: the bank counts from its start event ("INICIO
    ''' CONTAGEM BANCO DE HORAS"), else from the admission date, else from the registration date,
    ''' up to datafim. Unless modobancoresumido, the rows of the period are listed too.
    ''' </summary>
    Private Function GerarBancodoFuncionario(opcoes As OpcoesRelatorioObj, funcionario As List(Of String), tipobase As Integer, conexao As String,
                                             datainicio As Date, datafim As Date, listaferiados As List(Of String), listaferias As List(Of String),
                                             listaapresentacoes As List(Of String), listapreassinalados As List(Of String),
                                             listahorarios As List(Of String), listaempresas As List(Of String)) As String
        Dim codigofuncionario As String = funcionario(0)
        Dim listabanco As List(Of String) = New Dadosbancodehoras().RetornadadosbancodehorasporFuncionario(codigofuncionario, tipobase, conexao)
        Dim iniciobanco As Date = datainicio
        If Not ledata(funcionario(53), iniciobanco) AndAlso Not ledata(funcionario(1), iniciobanco) Then iniciobanco = datainicio
        Dim datainiciocontagem As Date
        For i As Integer = 0 To listabanco.Count - 9 Step 9
            If listabanco(i + 3) = "INICIO CONTAGEM BANCO DE HORAS" AndAlso ledata(listabanco(i + 5), datainiciocontagem) Then iniciobanco = datainiciocontagem
        Next

        Dim listainseridos As List(Of String) = New Dadosinseridos().Retornalistainseridosporfuncionario(codigofuncionario, tipobase, conexao)
        Dim listadesconsiderados As List(Of String) = New Dadosdesconsiderados().Retornalistadesconsideradosporfuncionario(codigofuncionario, tipobase, conexao)
        Dim listaescalas As New List(Of String)
        For ano As Integer = Math.Min(iniciobanco.Year, datafim.Year) To datafim.AddDays(1).Year
            Call New Dadoscargapormes().RetornadadoscargapormesAnual(ano, listaescalas, tipobase, conexao)
        Next
        Dim analise As ListView = Analisabancodehoras(codigofuncionario, iniciobanco, funcionario, listaempresas, listadesconsiderados, listaferiados,
                                                      listaferias, listapreassinalados, listaescalas, listahorarios, listabanco,
                                                      Format(datafim, "dd/MM/yyyy"), opcoes.descontadiafaltabanco, opcoes.atribuifolgaferiado,
                                                      listainseridos, opcoes.toleranciabancodehoras, listaapresentacoes)

        Dim html As New StringBuilder
        html.Append("<hr>" & vbCrLf & "<b>BANCO DE HORAS</b> (desde " & Format(iniciobanco, "dd/MM/yyyy") & ")<br>" & vbCrLf)
        If analise.Items.Count > 0 AndAlso analise.Items(0).Text = "ERRO" Then
            html.Append("ERRO: " & analise.Items(1).Text & " " & analise.Items(2).Text & "<br>" & vbCrLf)
            Return html.ToString
        End If
        Dim creditos, debitos As Long
        Dim linhas As New StringBuilder
        For Each item As ListViewItem In analise.Items
            Dim dataitem As Date
            ledata(item.SubItems(3).Text, dataitem)
            If dataitem > datafim Then Continue For
            If item.SubItems(5).Text = "+" Then creditos += segundosdehoras(item.SubItems(6).Text)
            If item.SubItems(5).Text = "-" Then debitos += segundosdehoras(item.SubItems(6).Text)
            If dataitem >= datainicio Then
                linhas.Append("<tr><td>" & item.SubItems(3).Text & "</td><td>" & item.SubItems(4).Text & "</td><td>" & item.SubItems(5).Text &
                              "</td><td>" & item.SubItems(6).Text & "</td><td>" & item.SubItems(10).Text & "</td></tr>" & vbCrLf)
            End If
        Next
        If Not opcoes.modobancoresumido And linhas.Length > 0 Then
            html.Append("<table border=""1"" cellspacing=""0"" cellpadding=""2"" style=""border-collapse:collapse;font-family:Courier New"">" & vbCrLf)
            html.Append("<tr><th>Data</th><th>Descrição</th><th>+/-</th><th>Horas</th><th>Saldo</th></tr>" & vbCrLf)
            html.Append(linhas.ToString & "</table>" & vbCrLf)
        End If
        html.Append("Créditos: " & formatahoras(creditos, True) & "<br>" & vbCrLf)
        html.Append("Débitos: " & formatahoras(debitos, True) & "<br>" & vbCrLf)
        html.Append("Saldo do Banco de Horas em " & Format(datafim, "dd/MM/yyyy") & ": " & formatahoras(creditos - debitos, True, True) & "<br>" & vbCrLf)
        Return html.ToString
    End Function

#End Region

#Region "Banco de horas"

    ''' <summary>
    ''' The hour-bank rows of one employee: a row for every day from datainicio to datalimite whose
    ''' worked time differs from the schedule by more than toleranciaminutos, a row for every
    ''' absence, and a row for every stored event (bancodehoras) dated from datainicio on, in date
    ''' order. Columns, as the form's list has them: 0 yyyyMMdd (order), 1 event code ("0" for a
    ''' day), 2 event registration date, 3 date, 4 description (a day's with its expected and
    ''' worked time), 5 "+", "-" or "" (not counted), 6 hours "HH:mm:ss", 7 origin (MARCAÇÕES or
    ''' BANCO DE HORAS), 8 user who posted the event, 9 CH of the day; and past them 10 running
    ''' balance, 11 expected, 12 worked.
    ''' naodescontafalta keeps absences out of the balance ("FALTA - NÃO DESCONTADO");
    ''' atribuifolgaferiado makes every holiday a day off (both callers pass option 42).
    ''' listaempresas is taken as the callers pass it; no rule of the bank depends on the company.
    ''' On error Items(0) is "ERRO" and Items(1) and Items(2) hold the message and the number.
    ''' </summary>
    Public Function Analisabancodehoras(codigofuncionario As String, datainicio As Date, listafuncionarios As List(Of String), listaempresas As List(Of String),
                                        listadesconsiderados As List(Of String), listaferiados As List(Of String), listaferias As List(Of String),
                                        listapreassinalados As List(Of String), listaescalas As List(Of String), listahorarios As List(Of String),
                                        listabancodehoras As List(Of String), datalimite As String, naodescontafalta As Boolean, atribuifolgaferiado As Boolean,
                                        listainseridos As List(Of String), toleranciaminutos As Integer, listaapresentacoes As List(Of String)) As ListView
        Dim listaretorno As New ListView
        Try
            For Each lista As List(Of String) In {listafuncionarios, listadesconsiderados, listaferiados, listaferias, listahorarios, listabancodehoras, listainseridos, listaapresentacoes}
                If lista.Count > 0 AndAlso lista(0) = "ERRO" Then
                    listaretorno.Items.Add("ERRO")
                    listaretorno.Items.Add(lista(1))
                    listaretorno.Items.Add(lista(2))
                    Return listaretorno
                End If
            Next
            Dim funcionario As List(Of String) = Retornadadosfuncionarionalista(codigofuncionario, listafuncionarios)
            If funcionario.Count < 68 Then
                listaretorno.Items.Add("ERRO")
                listaretorno.Items.Add("FUNCIONÁRIO NÃO LOCALIZADO")
                listaretorno.Items.Add(codigofuncionario)
                Return listaretorno
            End If

            Dim itens As New List(Of ListViewItem)
            Dim datafinal As Date
            ledata(datalimite, datafinal)
            Dim tolerancia As Long = toleranciaminutos * 60
            Dim ignoraprimeira As Boolean = False
            Dim datadolaco As Date = datainicio.Date
            Do While datadolaco <= datafinal
                Dim dia As DiaPonto = AnalisaDia(codigofuncionario, funcionario(58), funcionario(59), datadolaco, listainseridos, listadesconsiderados,
                                                 listaferiados, listaferias, listapreassinalados, listaescalas, listahorarios, listaapresentacoes,
                                                 atribuifolgaferiado, ignoraprimeira, 0, 0)
                ignoraprimeira = dia.usouproximo
                Dim descricao As String = ""
                Dim sinal As String = ""
                Dim horas As Long = 0
                If dia.semescala And Not dia.feriado And dia.ferias.Count = 0 Then
                    ' Without a monthly schedule the day can't be judged; punches are only shown.
                    If dia.marcacoes.Count > 0 Then
                        descricao = "SEM ESCALA - VERIFIQUE A ESCALA MENSAL"
                        horas = dia.trabalhado
                    End If
                ElseIf dia.falta Then
                    horas = dia.previsto
                    If naodescontafalta Then
                        descricao = "FALTA - NÃO DESCONTADO"
                    Else
                        descricao = "FALTA"
                        sinal = "-"
                    End If
                Else
                    Dim saldo As Long = saldododia(dia, tolerancia)
                    If saldo <> 0 Then
                        horas = Math.Abs(saldo)
                        If saldo > 0 Then sinal = "+" Else sinal = "-"
                        If dia.previsto = 0 And dia.feriado Then
                            descricao = "HORAS EM FERIADO"
                        ElseIf dia.previsto = 0 And dia.folga Then
                            descricao = "HORAS EM FOLGA"
                        ElseIf saldo > 0 Then
                            descricao = "HORAS EXTRAS"
                        Else
                            descricao = "HORAS DEVEDORAS"
                        End If
                    End If
                End If
                If descricao <> "" Then
                    descricao = descricao & " (PREVISTO " & formatahoras(dia.previsto, False) & ", TRABALHADO " & formatahoras(dia.trabalhado, False) & ")"
                    If dia.justificativa <> "" Then descricao = descricao & " - " & dia.justificativa
                    Dim item As New ListViewItem(Format(datadolaco, "yyyyMMdd"))
                    item.SubItems.Add("0")
                    item.SubItems.Add("")
                    item.SubItems.Add(Format(datadolaco, "dd/MM/yyyy"))
                    item.SubItems.Add(descricao)
                    item.SubItems.Add(sinal)
                    item.SubItems.Add(formatahoras(horas, True))
                    item.SubItems.Add("MARCAÇÕES")
                    item.SubItems.Add("")
                    item.SubItems.Add(dia.ch)
                    item.SubItems.Add("")
                    item.SubItems.Add(formatahoras(dia.previsto, True))
                    item.SubItems.Add(formatahoras(dia.trabalhado, True))
                    itens.Add(item)
                End If
                datadolaco = datadolaco.AddDays(1)
            Loop

            ' Stored events: codigo, datacadastro, codfuncionario, descricao, tempo, datainicio,
            ' datafim, tipo (1 credit, 0 debit), funcionariologado.
            For i As Integer = 0 To listabancodehoras.Count - 9 Step 9
                Dim dataevento As Date
                If listabancodehoras(i + 2) = codigofuncionario AndAlso ledata(listabancodehoras(i + 5), dataevento) Then
                    If dataevento >= datainicio.Date Then
                        Dim item As New ListViewItem(Format(dataevento, "yyyyMMdd"))
                        item.SubItems.Add(listabancodehoras(i))
                        item.SubItems.Add(listabancodehoras(i + 1))
                        item.SubItems.Add(Format(dataevento, "dd/MM/yyyy"))
                        item.SubItems.Add(listabancodehoras(i + 3))
                        If listabancodehoras(i + 7) = "1" Then item.SubItems.Add("+") Else item.SubItems.Add("-")
                        item.SubItems.Add(formatahoras(segundosdehoras(listabancodehoras(i + 4)), True))
                        item.SubItems.Add("BANCO DE HORAS")
                        item.SubItems.Add(listabancodehoras(i + 8))
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        item.SubItems.Add("")
                        itens.Add(item)
                    End If
                End If
            Next

            ' OrderBy keeps the order of equal keys, so a day's events follow the day's own row.
            Dim saldoacumulado As Long = 0
            For Each item As ListViewItem In itens.OrderBy(Function(x) x.Text)
                If item.SubItems(5).Text = "+" Then saldoacumulado += segundosdehoras(item.SubItems(6).Text)
                If item.SubItems(5).Text = "-" Then saldoacumulado -= segundosdehoras(item.SubItems(6).Text)
                item.SubItems(10).Text = formatahoras(saldoacumulado, True, True)
                listaretorno.Items.Add(item)
            Next
            Return listaretorno
        Catch ex As Exception
            listaretorno.Items.Clear()
            listaretorno.Items.Add("ERRO")
            listaretorno.Items.Add(ex.Message)
            listaretorno.Items.Add(Err.Number)
            Return listaretorno
        End Try
    End Function

#End Region

#Region "Análise do dia"

    ''' <summary>
    ''' Works out one day of one employee: the day's CH from the monthly schedule, the expected
    ''' time (none on a day off, on leave, or on a holiday when atribuifolgaferiado), the valid
    ''' punches, the worked time of each entry/exit pair and its part inside the night window, and
    ''' the justification that covers the day. When ignoraprimeira, the first punch already closed
    ''' the night shift of the day before. An odd count on a shift that ends after midnight takes
    ''' the next day's first punch as its exit (usouproximo).
    ''' </summary>
    Private Function AnalisaDia(codigofuncionario As String, cargahoraria As String, codigopreassinalado As String, data As Date,
                                listainseridos As List(Of String), listadesconsiderados As List(Of String), listaferiados As List(Of String),
                                listaferias As List(Of String), listapreassinalados As List(Of String), listaescalas As List(Of String),
                                listahorarios As List(Of String), listaapresentacoes As List(Of String), atribuifolgaferiado As Boolean,
                                ignoraprimeira As Boolean, inicionoturno As Long, fimnoturno As Long) As DiaPonto
        Dim dia As New DiaPonto
        dia.data = data
        dia.ch = Retornachdodianalista(data, cargahoraria, listaescalas)
        If dia.ch = "0000" Then
            dia.folga = True
        ElseIf dia.ch <> "" And dia.ch <> "XXXX" Then
            dia.horario = Retornadadoshorariosnalista(dia.ch, listahorarios)
        End If
        If dia.horario.Count >= 7 Then
            dia.previsto = segundosdehoras(Retornasomasertrabalhadach(dia.horario))
        ElseIf Not dia.folga Then
            dia.semescala = True
        End If
        dia.feriado = Verificasedataeferiadonalista(data, listaferiados)
        dia.ferias = Retornadadosdasferiasnalista(listaferias, codigofuncionario, data)
        If (dia.feriado And atribuifolgaferiado) Or dia.ferias.Count > 0 Or dia.folga Then
            dia.previsto = 0
            dia.semescala = False
        End If

        Dim marcacoes As ListView = RetornaListaMarcacoes(listainseridos, codigofuncionario, data, listadesconsiderados, codigopreassinalado, dia.ch, listahorarios, listapreassinalados)
        For Each item As ListViewItem In marcacoes.Items
            dia.marcacoes.Add(item.SubItems(1).Text)
        Next
        If ignoraprimeira And dia.marcacoes.Count > 0 Then dia.marcacoes.RemoveAt(0)
        If dia.marcacoes.Count Mod 2 <> 0 And dia.horario.Count >= 7 Then
            Dim entrada, saida As TimeSpan
            Dim ultimasaida As String = dia.horario(6)
            If Not horadodia(ultimasaida, saida) Then ultimasaida = dia.horario(4)
            If horadodia(dia.horario(3), entrada) And horadodia(ultimasaida, saida) AndAlso saida < entrada Then
                Dim seguinte As ListView = RetornaListaMarcacoes(listainseridos, codigofuncionario, data.AddDays(1), listadesconsiderados, "", "", listahorarios, listapreassinalados)
                If seguinte.Items.Count > 0 Then
                    dia.marcacoes.Add(seguinte.Items(0).SubItems(1).Text)
                    dia.usouproximo = True
                End If
            End If
        End If

        For i As Integer = 0 To dia.marcacoes.Count - 2 Step 2
            Dim entrada As TimeSpan
            horadodia(dia.marcacoes(i), entrada)
            Dim duracao As Long = segundosdehoras(Difhoras(dia.marcacoes(i), CDate(dia.marcacoes(i + 1))))
            dia.trabalhado += duracao
            dia.noturno += noturnodopar(CLng(entrada.TotalSeconds), CLng(entrada.TotalSeconds) + duracao, inicionoturno, fimnoturno)
        Next

        ' apresentacoes: codigo, datacadastro, codfuncionario, descricao, tipo, opcaotipo,
        ' motivoopcao, datainicio, datafim, marcacoesefetuadas, funcionariologado. Options 6 and 7
        ' record a reason NOT presented, so only the others with marcacoesefetuadas excuse the day.
        For i As Integer = 0 To listaapresentacoes.Count - 11 Step 11
            Dim inicio, fim As Date
            If listaapresentacoes(i + 2) = codigofuncionario AndAlso ledata(listaapresentacoes(i + 7), inicio) AndAlso ledata(listaapresentacoes(i + 8), fim) Then
                If data >= inicio And data <= fim Then
                    dia.justificativa = "JUSTIFICATIVA: " & listaapresentacoes(i + 3)
                    If listaapresentacoes(i + 6).Trim <> "" Then dia.justificativa = dia.justificativa & " (" & listaapresentacoes(i + 6) & ")"
                    Dim abona As String = listaapresentacoes(i + 9)
                    dia.abonado = (abona = "True" Or abona = "1" Or abona = "-1") And listaapresentacoes(i + 5) <> "6" And listaapresentacoes(i + 5) <> "7"
                    Exit For
                End If
            End If
        Next
        dia.falta = dia.previsto > 0 And dia.marcacoes.Count = 0 And Not dia.abonado
        Return dia
    End Function

    ''' <summary>
    ''' Worked minus expected time of the day in seconds; 0 without a schedule, 0 for a day with
    ''' punches inside the tolerance, and never below 0 on an excused day.
    ''' </summary>
    Private Function saldododia(dia As DiaPonto, tolerancia As Long) As Long
        If dia.semescala Then Return 0
        Dim saldo As Long = dia.trabalhado - dia.previsto
        If dia.marcacoes.Count > 0 And Math.Abs(saldo) <= tolerancia Then Return 0
        If dia.abonado And saldo < 0 Then Return 0
        Return saldo
    End Function

    ''' <summary>
    ''' True when the first punch came after entrada01 plus tolerancia01, or the third (return
    ''' from the break) after entrada02 plus tolerancia02.
    ''' </summary>
    Private Function atrasado(dia As DiaPonto, tolerancia01 As Long, tolerancia02 As Long) As Boolean
        If dia.horario.Count < 7 Then Return False
        Dim previsto, marcado As TimeSpan
        If dia.marcacoes.Count >= 1 AndAlso horadodia(dia.horario(3), previsto) AndAlso horadodia(dia.marcacoes(0), marcado) Then
            If marcado.TotalSeconds > previsto.TotalSeconds + tolerancia01 Then Return True
        End If
        If dia.marcacoes.Count >= 3 AndAlso horadodia(dia.horario(5), previsto) AndAlso horadodia(dia.marcacoes(2), marcado) Then
            If marcado.TotalSeconds > previsto.TotalSeconds + tolerancia02 Then Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Seconds of the pair inicio..fim (seconds from the day's midnight, fim may pass 24h) inside
    ''' the night window inicionoturno..fimnoturno, which crosses midnight when it ends earlier than
    ''' it starts. Windows of the day before, the day and the day after are counted.
    ''' </summary>
    Private Function noturnodopar(inicio As Long, fim As Long, inicionoturno As Long, fimnoturno As Long) As Long
        If inicionoturno = fimnoturno Then Return 0
        Dim fimjanela As Long = fimnoturno
        If fimjanela < inicionoturno Then fimjanela += 86400
        Dim total As Long = 0
        For deslocamento As Long = -86400 To 86400 Step 86400
            Dim de As Long = Math.Max(inicio, inicionoturno + deslocamento)
            Dim ate As Long = Math.Min(fim, fimjanela + deslocamento)
            If ate > de Then total += ate - de
        Next
        Return total
    End Function

    Private Function descricaoferias(ferias As List(Of String)) As String
        Select Case ferias(3)
            Case "0"
                Return "FÉRIAS"
            Case "1"
                Return "LICENÇA"
            Case Else
                ' The observation gets the user's name appended on a new line when posted.
                Dim observacao As String = ferias(4).Split(Chr(13), Chr(10))(0).Trim
                If observacao = "" Then observacao = "AFASTAMENTO"
                Return observacao
        End Select
    End Function

    Private Function horasdacelula(segundos As Long) As String
        If segundos = 0 Then Return ""
        Return formatahoras(segundos, False)
    End Function

#End Region

#Region "Marcações"

    ''' <summary>
    ''' The valid punches of the employee on the date, in time order: inseridos (6 fields) less the
    ''' disregarded ones in ajustes (7 fields). When the employee has a pre-marked break
    ''' (codigopreassinalado, 4-field preassinalados), the day's CH has a second entry and the day
    ''' has exactly its two punches, the break's exit and return are added as origin 6. Each row:
    ''' Text "HHmm", 1 time, 2 origin text, 3 origin, 4 punch code (or pre-marked code), 5 reason.
    ''' </summary>
    Public Function RetornaListaMarcacoes(listainseridos As List(Of String), codigofuncionario As String, data As Date, listaajustes As List(Of String),
                                          codigopreassinalado As String, chdodia As String, listahorarios As List(Of String),
                                          listapreassinalados As List(Of String)) As ListView
        Dim listaretorno As New ListView
        Dim itens As New List(Of ListViewItem)
        Dim strdata As String = Format(data, "dd/MM/yyyy")
        Dim horas As New List(Of String)
        For i As Integer = 0 To listainseridos.Count - 6 Step 6
            Dim hora As String = listainseridos(i + 2)
            If listainseridos(i + 3) = codigofuncionario And listainseridos(i + 1) = strdata And Not horas.Contains(hora) Then
                Dim desconsiderada As Boolean = False
                For j As Integer = 0 To listaajustes.Count - 7 Step 7
                    If listaajustes(j + 4) = codigofuncionario And listaajustes(j + 2) = strdata And listaajustes(j + 3) = hora Then
                        desconsiderada = True
                        Exit For
                    End If
                Next
                If Not desconsiderada Then
                    horas.Add(hora)
                    Dim item As New ListViewItem(hora.Replace(":", ""))
                    item.SubItems.Add(hora)
                    item.SubItems.Add(Retornatipomarcacaodescrito(Val(listainseridos(i + 5))))
                    item.SubItems.Add(listainseridos(i + 5))
                    item.SubItems.Add(listainseridos(i))
                    item.SubItems.Add(listainseridos(i + 4))
                    itens.Add(item)
                End If
            End If
        Next

        Dim entrada2 As String = Retornaentrada2chnalistach(chdodia, listahorarios)
        If itens.Count = 2 And codigopreassinalado <> "" And codigopreassinalado <> "0" And entrada2.Replace(":", "").Trim <> "" Then
            For i As Integer = 0 To listapreassinalados.Count - 4 Step 4
                If listapreassinalados(i) = codigopreassinalado Then
                    For Each hora As String In {listapreassinalados(i + 2), listapreassinalados(i + 3)}
                        Dim item As New ListViewItem(hora.Replace(":", ""))
                        item.SubItems.Add(hora)
                        item.SubItems.Add(Retornatipomarcacaodescrito(6))
                        item.SubItems.Add("6")
                        item.SubItems.Add(codigopreassinalado)
                        item.SubItems.Add(listapreassinalados(i + 1))
                        itens.Add(item)
                    Next
                    Exit For
                End If
            Next
        End If

        For Each item As ListViewItem In itens.OrderBy(Function(x) x.Text)
            listaretorno.Items.Add(item)
        Next
        Return listaretorno
    End Function

    ''' <summary>
    ''' Text for a punch origin: 1 barcode, 2 fingerprint, 3 original REP (AFD import), 4 inserted
    ''' by an operator, 6 pre-marked break, 13 proximity card, 20 fingerprint taken offline.
    ''' </summary>
    Public Function Retornatipomarcacaodescrito(origem As Integer) As String
        Select Case origem
            Case 1
                Return "CÓDIGO DE BARRAS"
            Case 2
                Return "BIOMETRIA"
            Case 3
                Return "REP ORIGINAL"
            Case 4
                Return "INSERIDA MANUALMENTE"
            Case 6
                Return "PRÉ-ASSINALADO"
            Case 13
                Return "CARTÃO DE PROXIMIDADE"
            Case 20
                Return "BIOMETRIA OFFLINE"
            Case Else
                Return "OUTROS"
        End Select
    End Function

#End Region

#Region "Cálculo de horas"

    ''' <summary>
    ''' Sums two "H:mm:ss" values (hours may pass 24). Totals of a day or more come back as
    ''' TimeSpan text with a day part, e.g. "1.02:00:00"; convertetempototalemhoras folds it.
    ''' </summary>
    Function somahoras(horainicio As String, horafinal As String) As String
        Dim resultado As String
        Dim hora, minuto, segundo As Integer
        ' A final value of "::00" returns the start time unchanged. This check runs before the
        ' Nothing checks below.
        If horafinal = "::00" Then
            resultado = horainicio
        ElseIf horainicio = "00:00:00" And horafinal = "00:00:00" Then
            resultado = "00:00:00"
        ElseIf horainicio = Nothing Then
            resultado = "00:00:00"
        ElseIf horafinal = Nothing Then
            resultado = "00:00:00"
        Else
            Dim PosHora As Integer
            Dim totalhoras As Integer = 0
            Dim totalminutos As Integer = 0
            Dim totalsegundos As Integer = 0
            Dim tempoinicial As New TimeSpan
            Dim tempofinal As New TimeSpan
            ' Hours are everything before the first colon, so they may have more than two digits.
            ' Minutes and seconds take exactly two characters after each colon.
            PosHora = InStr(1, horainicio, ":")
            If PosHora > 0 Then
                hora = Mid(horainicio, 1, PosHora - 1)
            End If
            Dim posminuto As Integer = InStr(PosHora + 1, horainicio, ":")
            If posminuto > 0 Then
                minuto = Mid(horainicio, PosHora + 1, 2)
            End If

            segundo = Mid(horainicio, posminuto + 1, 2)

            tempoinicial = New TimeSpan(hora, minuto, segundo)

            totalhoras = 0
            totalminutos = 0
            totalsegundos = 0
            PosHora = InStr(1, horafinal, ":")
            If PosHora > 0 Then
                totalhoras = Mid(horafinal, 1, PosHora - 1)
            End If
            posminuto = InStr(PosHora + 1, horafinal, ":")
            If posminuto > 0 Then
                totalminutos = Mid(horafinal, PosHora + 1, 2)
            End If

            totalsegundos = Mid(horafinal, posminuto + 1, 2)

            tempofinal = New TimeSpan(totalhoras, totalminutos, totalsegundos)
            ' For example, "08:30:15" plus "01:45:50" gives "10:16:05". Totals of 24 hours or more
            ' get a day prefix from TimeSpan.ToString, so "20:00:00" plus "06:00:00" gives
            ' "1.02:00:00".
            resultado = tempofinal.Add(tempoinicial).ToString
        End If

        Return resultado

    End Function

    ''' <summary>
    ''' Turns a total that carries a day part before a dot into plain hours. For "1.02:30:00" the
    ''' day count gives 1 * 24 = 24. The two digits after the dot add 2, making 26. The rest
    ''' ":30:00" is appended, giving "26:30:00". Text without a dot is returned unchanged. The text
    ''' after the dot must start with two digits.
    ''' </summary>
    Function convertetempototalemhoras(tempototal As String) As String
        Dim posicao As Integer

        posicao = InStr(1, tempototal, ".")
        If posicao > 0 Then
            Dim horas As Integer, minutos As Integer

            horas = CInt(Mid(tempototal, 1, posicao - 1)) * 24

            tempototal = Mid(tempototal, posicao + 1, Len(tempototal) - posicao)


            minutos = CInt(Mid(tempototal, 1, 2))
            horas = minutos + horas

            tempototal = Mid(tempototal, 3, Len(tempototal) - 2)

            tempototal = Format(horas, "0#") & tempototal


        End If

        Return tempototal
    End Function

    ''' <summary>
    ''' Difference between two durations "H:mm[:ss]" (hours may pass 24), as "HH:mm" without the
    ''' sign, whichever of the two is larger: callers pass either order and add the sign or the
    ''' seconds themselves.
    ''' </summary>
    Public Function diferencadehoras(horamaior As String, horamenor As String) As String
        Return formatahoras(Math.Abs(segundosdehoras(horamaior) - segundosdehoras(horamenor)), False)
    End Function

    ''' <summary>
    ''' Time from the clock time horainicial to horafinal as "HH:mm:ss". A final time earlier than
    ''' the initial one is on the next day, so 22:00 to 06:00 gives "08:00:00".
    ''' </summary>
    Public Function Difhoras(horainicial As String, horafinal As Date) As String
        Dim inicio As TimeSpan
        horadodia(horainicial, inicio)
        Dim diferenca As Long = CLng(horafinal.TimeOfDay.TotalSeconds - inicio.TotalSeconds)
        If diferenca < 0 Then diferenca += 86400
        Return formatahoras(diferenca, True)
    End Function

    ''' <summary>
    ''' Time to work on a schedule of two entry/exit pairs, (saida1 - entrada1) + (saida2 -
    ''' entrada2), as "HH:mm:ss". An exit earlier than its entry is on the next day; a first pair
    ''' whose exit equals its entry is a full day ("24:00:00"). A pair with a blank or
    ''' incomplete time ("", ":", "  :  ") adds nothing.
    ''' </summary>
    Public Function tempototalasertrabalhadoch(entrada1 As String, saida1 As String, entrada2 As String, saida2 As String) As String
        Dim total As Long = 0
        Dim entrada, saida As TimeSpan
        If horadodia(entrada1, entrada) And horadodia(saida1, saida) Then
            Dim periodo As Long = CLng((saida - entrada).TotalSeconds)
            If periodo <= 0 Then periodo += 86400
            total += periodo
        End If
        If horadodia(entrada2, entrada) And horadodia(saida2, saida) Then
            Dim periodo As Long = CLng((saida - entrada).TotalSeconds)
            If periodo < 0 Then periodo += 86400
            total += periodo
        End If
        Return formatahoras(total, True)
    End Function

    ''' <summary>
    ''' Time to work on one 7-field horarios record (codigo, CH, cor, entrada01, saida01,
    ''' entrada02, saida02); "00:00:00" for an empty or error list.
    ''' </summary>
    Public Function Retornasomasertrabalhadach(listahorario As List(Of String)) As String
        If listahorario.Count < 7 Then Return "00:00:00"
        Return tempototalasertrabalhadoch(listahorario(3), listahorario(4), listahorario(5), listahorario(6))
    End Function

    ''' <summary>
    ''' Scheduled time of a monthly roster (cargapormes by codigogerado) over the whole month, as
    ''' "HH:mm:ss" with hours past 24 when so.
    ''' </summary>
    Public Function RetornaTempoTotalDoMes(mes As String, ano As String, codigogerado As String, tipobase As Integer, strConexao As String) As String
        Dim diasdomes As Integer = 31
        If IsNumeric(mes) And IsNumeric(ano) Then diasdomes = Date.DaysInMonth(CInt(ano), CInt(mes))
        Return somaescala(codigogerado, 1, diasdomes, tipobase, strConexao)
    End Function

    ''' <summary>
    ''' Scheduled time of one week of a monthly roster: its first seven days, which hold each
    ''' weekday once.
    ''' </summary>
    Public Function RetornaTempoTotalDaSemana(mes As String, ano As String, codigogerado As String, tipobase As Integer, strConexao As String) As String
        Return somaescala(codigogerado, 1, 7, tipobase, strConexao)
    End Function

    Private Function somaescala(codigogerado As String, diainicial As Integer, diafinal As Integer, tipobase As Integer, strConexao As String) As String
        Dim escala As List(Of String) = New Dadoscargapormes().Retornadadoscargapormesviacodigogerado(codigogerado, tipobase, strConexao)
        Dim horarios As List(Of String) = New Dadoshorarios().Retornadadoshorarios("", tipobase, strConexao, False)
        If escala.Count > 0 AndAlso escala(0) = "ERRO" Then Return "ERRO: " & escala(1)
        Dim total As Long = 0
        If escala.Count >= 35 Then
            For dia As Integer = diainicial To diafinal
                Dim ch As String = escala(dia - 1)
                If ch <> "0000" And ch <> "XXXX" And ch <> "" Then
                    total += segundosdehoras(Retornasomasertrabalhadach(Retornadadoshorariosnalista(ch, horarios)))
                End If
            Next
        End If
        Return formatahoras(total, True)
    End Function

    ''' <summary>
    ''' Seconds of a duration "H:mm[:ss]" (hours may pass 24, a day part "d.HH:mm:ss" is folded);
    ''' a leading "-" makes it negative.
    ''' </summary>
    Private Function segundosdehoras(tempo As String) As Long
        If tempo Is Nothing Then Return 0
        tempo = tempo.Trim
        Dim sinal As Long = 1
        If tempo.StartsWith("-") Then sinal = -1
        tempo = convertetempototalemhoras(tempo.TrimStart("-"c, "+"c))
        Dim partes() As String = tempo.Split(":"c)
        Dim segundos As Long = CLng(Val(partes(0))) * 3600
        If partes.Length > 1 Then segundos += CLng(Val(partes(1))) * 60
        If partes.Length > 2 Then segundos += CLng(Val(partes(2)))
        Return sinal * segundos
    End Function

    ''' <summary>
    ''' "HH:mm" or "HH:mm:ss" of a number of seconds, hours past 24 kept ("176:00"). Negative
    ''' values get "-"; comsinal puts "+" on the others.
    ''' </summary>
    Private Function formatahoras(segundos As Long, comsegundos As Boolean, Optional comsinal As Boolean = False) As String
        Dim sinal As String = ""
        If segundos < 0 Then
            sinal = "-"
        ElseIf comsinal Then
            sinal = "+"
        End If
        segundos = Math.Abs(segundos)
        Dim texto As String = Format(segundos \ 3600, "00") & ":" & Format((segundos Mod 3600) \ 60, "00")
        If comsegundos Then texto = texto & ":" & Format(segundos Mod 60, "00")
        Return sinal & texto
    End Function

    ''' <summary>
    ''' Reads a clock time ("HH:mm", "HH:mm:ss", or a time in the current culture's format). False
    ''' for a blank or incomplete mask ("", ":", "  :  ").
    ''' </summary>
    Private Function horadodia(hora As String, ByRef valor As TimeSpan) As Boolean
        valor = TimeSpan.Zero
        If hora Is Nothing OrElse Not hora.Contains(":") Then Return False
        If TimeSpan.TryParse(hora.Trim, CultureInfo.InvariantCulture, valor) AndAlso valor >= TimeSpan.Zero AndAlso valor.TotalDays < 1 Then Return True
        If IsDate(hora) Then
            valor = CDate(hora).TimeOfDay
            Return True
        End If
        valor = TimeSpan.Zero
        Return False
    End Function

    ''' <summary>
    ''' Reads a stored date "dd/MM/yyyy" whatever the culture, anything else as the culture reads
    ''' it (the callers' own date text); False when it is no date ("//", "00/00/0000").
    ''' </summary>
    Private Function ledata(texto As String, ByRef data As Date) As Boolean
        If texto Is Nothing Then Return False
        If Date.TryParseExact(texto.Trim, {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, data) Then
            data = data.Date
            Return True
        End If
        If Not IsDate(texto) Then Return False
        data = CDate(texto).Date
        Return True
    End Function

    ''' <summary>
    ''' Portuguese name of the weekday; callers take its first three letters.
    ''' </summary>
    Public Function diasemana(dia As DayOfWeek) As String
        Select Case dia
            Case DayOfWeek.Sunday
                Return "Domingo"
            Case DayOfWeek.Monday
                Return "Segunda-Feira"
            Case DayOfWeek.Tuesday
                Return "Terça-Feira"
            Case DayOfWeek.Wednesday
                Return "Quarta-Feira"
            Case DayOfWeek.Thursday
                Return "Quinta-Feira"
            Case DayOfWeek.Friday
                Return "Sexta-Feira"
            Case Else
                Return "Sábado"
        End Select
    End Function

    ''' <summary>
    ''' The text without accents ("Férias" gives "Ferias"), for printers that lack them.
    ''' </summary>
    Public Function RemoveAccents(texto As String) As String
        Dim decomposto As String = texto.Normalize(NormalizationForm.FormD)
        Dim resultado As New StringBuilder
        For Each caractere As Char In decomposto
            If CharUnicodeInfo.GetUnicodeCategory(caractere) <> UnicodeCategory.NonSpacingMark Then resultado.Append(caractere)
        Next
        Return resultado.ToString.Normalize(NormalizationForm.FormC)
    End Function

#End Region

#Region "Buscas nas listas"

    ''' <summary>
    ''' The CH (horarios.CH) that the monthly roster of cargahoraria sets for the date: "0000" is
    ''' a day off, "XXXX" no shift, "" no roster for that month. cargapormes records hold d01..d31,
    ''' mes, ano, cargahoraria, codigogerado.
    ''' </summary>
    Public Function Retornachdodianalista(data As Date, codigocarga As String, listacargapormes As List(Of String)) As String
        For i As Integer = 0 To listacargapormes.Count - 35 Step 35
            If listacargapormes(i + 33) = codigocarga And Val(listacargapormes(i + 31)) = data.Month And Val(listacargapormes(i + 32)) = data.Year Then
                Return listacargapormes(i + data.Day - 1)
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The 7-field horarios record whose CH is codigoch; empty when none.
    ''' </summary>
    Public Function Retornadadoshorariosnalista(codigoch As String, listahorarios As List(Of String)) As List(Of String)
        For i As Integer = 0 To listahorarios.Count - 7 Step 7
            If listahorarios(i + 1) = codigoch Then Return listahorarios.GetRange(i, 7)
        Next
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' entrada02 of the CH, "" when the CH is not in the list.
    ''' </summary>
    Public Function Retornaentrada2chnalistach(codigoch As String, listahorarios As List(Of String)) As String
        Dim horario As List(Of String) = Retornadadoshorariosnalista(codigoch, listahorarios)
        If horario.Count < 7 Then Return ""
        Return horario(5)
    End Function

    ''' <summary>
    ''' Appends the 7-field horarios record of codigoch to listachutilizados unless it is there
    ''' already (the CH sits at offset 1 of each record).
    ''' </summary>
    Public Sub IncluirCHnalistaCHutilizados(listachutilizados As List(Of String), codigoch As String, listahorarios As List(Of String))
        For i As Integer = 0 To listachutilizados.Count - 7 Step 7
            If listachutilizados(i + 1) = codigoch Then Exit Sub
        Next
        listachutilizados.AddRange(Retornadadoshorariosnalista(codigoch, listahorarios))
    End Sub

    ''' <summary>
    ''' The input is flat, with each employee taking 68 consecutive entries and the code first.
    ''' Every matching block is appended: no match gives an empty list, and a duplicate code gives
    ''' 136 entries.
    ''' </summary>
    Public Function Retornadadosfuncionarionalista(codigofuncionario As String, listadadosfuncionariostmp As List(Of String)) As List(Of String)
        Dim listacomdados As New List(Of String)
        For contL As Integer = 0 To listadadosfuncionariostmp.Count - 1 Step 67 + 1
            If listadadosfuncionariostmp(contL) = codigofuncionario Then
                For Count1 As Integer = 0 To 67
                    listacomdados.Add(listadadosfuncionariostmp(contL + Count1))
                Next
            End If
        Next
        Return listacomdados

    End Function

    ''' <summary>
    ''' The 68-field record whose barcode (field 2) is codigobarras; empty when none. An error list
    ''' ("ERRO", message, number) is handed back as it came.
    ''' </summary>
    Public Function Retornadadosfuncionarionalistaviacodigobarras(codigobarras As String, listafuncionarios As List(Of String)) As List(Of String)
        If listafuncionarios.Count > 0 AndAlso listafuncionarios(0) = "ERRO" Then Return listafuncionarios
        For i As Integer = 0 To listafuncionarios.Count - 68 Step 68
            If listafuncionarios(i + 2).Trim = codigobarras.Trim And codigobarras.Trim <> "" Then Return listafuncionarios.GetRange(i, 68)
        Next
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' The company record (Utilitarios.Retornadadosempresanalista).
    ''' </summary>
    Public Function Retornadadosempresanalista(codigoempresa As String, listadadosempresas As List(Of String)) As List(Of String)
        Return Utilitarios.Retornadadosempresanalista(codigoempresa, listadadosempresas)
    End Function

    ''' <summary>
    ''' The 6-field inseridos records of one employee.
    ''' </summary>
    Public Function Retornadadosinseridosdofuncionarionalista(listainseridos As List(Of String), codigofuncionario As String) As List(Of String)
        Dim listaretorno As New List(Of String)
        For i As Integer = 0 To listainseridos.Count - 6 Step 6
            If listainseridos(i + 3) = codigofuncionario Then listaretorno.AddRange(listainseridos.GetRange(i, 6))
        Next
        Return listaretorno
    End Function

    ''' <summary>
    ''' The 6-field inseridos records of one employee on one date; empty when none.
    ''' </summary>
    Public Function Retornalistainseridosnodia(codigofuncionario As String, listainseridos As List(Of String), data As Date) As List(Of String)
        Dim listaretorno As New List(Of String)
        Dim strdata As String = Format(data, "dd/MM/yyyy")
        For i As Integer = 0 To listainseridos.Count - 6 Step 6
            If listainseridos(i + 3) = codigofuncionario And listainseridos(i + 1) = strdata Then listaretorno.AddRange(listainseridos.GetRange(i, 6))
        Next
        Return listaretorno
    End Function

    ''' <summary>
    ''' The leave (ferias, 7 fields) of the employee that covers the date, as codigo, inicio, fim,
    ''' tipo (0 vacation, 1 leave, 2 other absence) and obs; empty when none.
    ''' </summary>
    Public Function Retornadadosdasferiasnalista(listaferias As List(Of String), codigofuncionario As String, data As Date) As List(Of String)
        Dim indice As Integer = indiceferias(listaferias, codigofuncionario, data)
        If indice < 0 Then Return New List(Of String)
        Return New List(Of String) From {listaferias(indice), listaferias(indice + 2), listaferias(indice + 3), listaferias(indice + 5), listaferias(indice + 4)}
    End Function

    ''' <summary>
    ''' True when a leave (ferias) of the employee covers the date.
    ''' </summary>
    Public Function VerificasedataeFERIASnalista(data As Date, listaferias As List(Of String), codigofuncionario As String) As Boolean
        Return indiceferias(listaferias, codigofuncionario, data) >= 0
    End Function

    Private Function indiceferias(listaferias As List(Of String), codigofuncionario As String, data As Date) As Integer
        For i As Integer = 0 To listaferias.Count - 7 Step 7
            Dim inicio, fim As Date
            If listaferias(i + 1) = codigofuncionario AndAlso ledata(listaferias(i + 2), inicio) AndAlso ledata(listaferias(i + 3), fim) Then
                If data.Date >= inicio And data.Date <= fim Then Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' True when the date is a holiday (feriados: codigo, dd/MM/yyyy, repetir, motivo); a holiday
    ''' with repetir "True" falls on the same day and month every year.
    ''' </summary>
    Public Function Verificasedataeferiadonalista(data As Date, listaferiados As List(Of String)) As Boolean
        For i As Integer = 0 To listaferiados.Count - 4 Step 4
            If listaferiados(i + 2) = "True" Then
                If Mid(listaferiados(i + 1), 1, 5) = Format(data, "dd/MM") Then Return True
            ElseIf listaferiados(i + 1) = Format(data, "dd/MM/yyyy") Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' True when the time is among the disregarded punches (7 fields, time at offset 3) of a list
    ''' already cut to one employee and one date.
    ''' </summary>
    Public Function verificaseexitehoradesconsideradanalista(listadesconsiderados As List(Of String), hora As String) As Boolean
        For i As Integer = 0 To listadesconsiderados.Count - 7 Step 7
            If listadesconsiderados(i + 3) = hora Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Code of the employee whose PIS (field 27) has the digits of pis, leading zeros aside (the
    ''' AFD carries 12 digits); "" when none.
    ''' </summary>
    Public Function Retornacodfuncionariopelopisnalista(listafuncionarios As List(Of String), pis As String) As String
        Dim pisprocurado As String = somentedigitos(pis)
        If pisprocurado = "" Then Return ""
        For i As Integer = 0 To listafuncionarios.Count - 68 Step 68
            If somentedigitos(listafuncionarios(i + 27)) = pisprocurado Then Return listafuncionarios(i)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Code of the employee whose registration number (the badge/barcode, field 2) is matricula,
    ''' leading zeros aside; "" when none.
    ''' </summary>
    Public Function Retornacodigopelamatriculanalista(listafuncionarios As List(Of String), matricula As String) As String
        Dim matriculaprocurada As String = somentedigitos(matricula)
        If matriculaprocurada = "" Then Return ""
        For i As Integer = 0 To listafuncionarios.Count - 68 Step 68
            If somentedigitos(listafuncionarios(i + 2)) = matriculaprocurada Then Return listafuncionarios(i)
        Next
        Return ""
    End Function

    Private Function somentedigitos(texto As String) As String
        Dim digitos As New StringBuilder
        For Each caractere As Char In texto
            If Char.IsDigit(caractere) Then digitos.Append(caractere)
        Next
        Return digitos.ToString.TrimStart("0"c)
    End Function

    ''' <summary>
    ''' True when an employee record with that code is in the list.
    ''' </summary>
    Public Function Verificasecodigofuncionarioexistenalista(listafuncionarios As List(Of String), codigo As String) As Boolean
        For i As Integer = 0 To listafuncionarios.Count - 68 Step 68
            If listafuncionarios(i) = codigo Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' True when an employee has that name, case, accents and outer spaces aside (the AFD writes
    ''' names in capitals).
    ''' </summary>
    Public Function Verificasenomefuncionariosexistenalista(listafuncionarios As List(Of String), nome As String) As Boolean
        Dim nomeprocurado As String = RemoveAccents(nome.Trim.ToUpper)
        For i As Integer = 0 To listafuncionarios.Count - 68 Step 68
            If RemoveAccents(listafuncionarios(i + 3).Trim.ToUpper) = nomeprocurado Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The distinct schedule codes (cargahoraria, field 58) of the employees in the list.
    ''' </summary>
    Public Function Retornacodigosdecargasfuncionariosselecionados(listafuncionarios As List(Of String)) As List(Of String)
        Dim listaretorno As New List(Of String)
        For i As Integer = 0 To listafuncionarios.Count - 68 Step 68
            If Not listaretorno.Contains(listafuncionarios(i + 58)) Then listaretorno.Add(listafuncionarios(i + 58))
        Next
        Return listaretorno
    End Function

#End Region

End Class
