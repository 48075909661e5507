' Builds a fixed-width electronic working-hours file ("AEJ") for a chosen date range and company,
' then signs it and offers to open it. The click handler checks the two dates and asks for a
' target path. It loads company, employee, schedule, inserted-marking, discarded-marking,
' monthly-workload and hour-bank data as flat string lists. It writes records 01 to 09 in order
' through one ISO-8859-1 writer, counting records 03 to 07 for the trailer. It then rereads the
' whole file, asks Sign for a signature, and rewrites the file with up to 100 signature characters
' appended. The helper functions scan those flat lists in fixed-size strides; one tells whether a
' marking was discarded, and another counts an employee's markings on the same day to choose
' between entry and exit.
Partial Public Class FrmMensagens
    Inherits System.Windows.Forms.Form

    Private Sub CMdGerarArquivoEJ_Click(sender As Object, e As EventArgs) Handles CMdGerarArquivoEJ.Click
        ' Each date is built as day/month/year text, with the month taken from the combo's
        ' zero-based index plus one in two digits. IsDate and Convert.ToDateTime parse with the
        ' current culture, so the string only validates where that culture reads day before month.
        Dim datainicio As String = Combodia2.Text & "/" & Format(combomes2.SelectedIndex + 1, "0#") & "/" & comboano2.Text.Trim
        Dim datafinal As String = combodia3.Text & "/" & Format(combomes3.SelectedIndex + 1, "0#") & "/" & comboano3.Text.Trim
        If IsDate(datainicio) = False Then
            MsgBox("Data Inválida!")
            Combodia2.Focus()
            Exit Sub
        End If
        If IsDate(datafinal) = False Then
            MsgBox("Data Inválida!")
            combodia3.Focus()
            Exit Sub
        End If

        Dim scodigoempresa As String = "1"
        Dim pos As Integer = InStr(comboempresas.Text, "-")
        ' The company code is the text after the dash, skipping the dash and the one character
        ' after it. For example, "Matriz - 12" gives "12"; with no dash the code stays "1".
        If pos > 0 Then scodigoempresa = Mid(comboempresas.Text, pos + 2)
        Dim bdatainicio As Date = Convert.ToDateTime(datainicio)
        Dim bdatafinal As Date = Convert.ToDateTime(datafinal)
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Title = "Arquivo Eletrônico de Jornada"
        saveFileDialog1.InitialDirectory = 0
        ' The suggested name joins both dates as ddMMyyyy after the AEJ_ prefix, with no separator
        ' between them.
        saveFileDialog1.FileName = "AEJ_" & Format(bdatainicio, "ddMMyyyy") & Format(bdatafinal, "ddMMyyyy") & ".txt"
        saveFileDialog1.Filter = "Arquivos Tipo Texto (*.txt)|*.txt"
        With saveFileDialog1
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            If Len(.FileName) = 0 Then Exit Sub
            IniciaCarbonCarregando(CarbonCarregando1, "Aguarde..." & vbCr & "Gerando Arquivo Eletrônico de Jornada" & vbCr & "Data início: " & bdatainicio & " Data Fim: " & bdatafinal, Me.Height, Me.Width)
            CarbonCarregando1.Visible = True
            ' DoEvents lets the loading overlay paint before the long synchronous work that
            ' follows blocks the UI thread.
            DoEvents()


            Dim objeto_Horarios As New zalratec.Dadoshorarios
            Dim objeto_dadosinseridos As New zalratec.Dadosinseridos
            Dim objeto_dadosdesconsiderados As New zalratec.Dadosdesconsiderados
            Dim arquivodestino As String = saveFileDialog1.FileName
            'Retorna Dados da Empresa
            Dim dadosempresa As List(Of String) = classebuscaempresas.Retornadadosempresas(scodigoempresa, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            ' Every list below is flat: each record occupies a fixed number of consecutive
            ' entries, and the write loops step through them by that stride.
            Dim funcionarios As List(Of String) = classebuscafuncionarios.Retornadadosfuncionarios("", FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, False, ChkSomenteativos.Checked)
            'retora Dados Dos Horários
            Dim horarios As List(Of String) = objeto_Horarios.Retornadadoshorarios("", FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, False)
            Dim datasinseridas As List(Of String) = objeto_dadosinseridos.Retornadadosinseridosporperiodo(bdatainicio, bdatafinal, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            Dim dadosdesconsiderados As List(Of String) = objeto_dadosdesconsiderados.Retornadadosmarcacoesdesconsideradasporperiodo(bdatainicio, bdatafinal, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            Dim cargahorariapormes As List(Of String) = New List(Of String)
            ' The range's years are loaded into one shared list, so a range crossing a year
            ' boundary holds every year's monthly workloads.
            Dim anofinal As String = bdatainicio.Year
            Dim anoinicial As String = bdatafinal.Year
            Dim objetocargamensal As New zalratec.Dadoscargapormes()
            'retorna carga horaria anual
            Call objetocargamensal.RetornadadoscargapormesAnual(anofinal, cargahorariapormes, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            ' Every later year up to the end year is queried only when the range crosses a year
            ' boundary, appending to the same list.
            If anofinal <> anoinicial Then
                For anoseguinte = CInt(anofinal) + 1 To CInt(anoinicial)
                    Call objetocargamensal.RetornadadoscargapormesAnual(CStr(anoseguinte), cargahorariapormes, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                Next
            End If
            Dim tipomarcador As Integer = 1

            ' These fixed positions must match the layout that Retornadadosempresas returns; a
            ' shorter list throws here.
            Dim tipoempregador As String = dadosempresa(4)
            Dim cnpjempregador As String = dadosempresa(8)
            Dim caepfempregador As String = dadosempresa(56)
            Dim cnopempregador As String = dadosempresa(61)
            Dim razaosocialempregador As String = dadosempresa(1)
            ' Punctuation is stripped so that only the digits count toward the length test below.
            ' A 15-character value loses its first character, so a 14-digit number that has one
            ' extra leading character still passes.
            cnpjempregador = cnpjempregador.Replace("/", "").Replace(" ", "").Replace("-", "").Replace(".", "").Replace("\", "")
            If cnpjempregador.Length = 15 Then
                cnpjempregador = Mid(cnpjempregador, 2)
            End If
            ' The marker type written into the header is 1 by default and becomes 2 only when the
            ' employer type field is "0".
            If tipoempregador = "0" Then
                tipomarcador = 2
            End If
            ' Only 11 or 14 characters are accepted. Any other length hides the overlay and aborts
            ' before the file is opened, so the file chosen in the dialog is not created.
            If cnpjempregador.Length <> 11 And cnpjempregador.Length <> 14 Then
                CarbonCarregando1.Visible = False
                MsgBox("CNPJ ou CNPJ INVÁLIDO:" & cnpjempregador & vbNewLine & "Verifique no cadastro do empregador", MsgBoxStyle.Information, nomeaplicativo)
                Exit Sub
            End If
            caepfempregador = FuncoesGerais.Espacoadireita(caepfempregador, 14, "0")
            cnopempregador = FuncoesGerais.Espacoadireita(cnopempregador, 12, "0")
            razaosocialempregador = FuncoesGerais.Espacoaesquerda(razaosocialempregador, 150, " ")
            Dim datainicialmarcacao As String = Format(bdatainicio.Date, "yyyy-MM-dd")
            Dim datafinalmarcacao As String = Format(bdatafinal.Date, "yyyy-MM-dd")
            ' Without a setting, the offset defaults to -3. With a setting, characters 5 and 6 are
            ' taken and must be numeric, or generation stops.
            Dim fusohorario As String = FuncoesGerais.Configuracoes.Retorna_opcaotexto_padrao("129", FuncoesGerais.App_Path)
            If fusohorario <> "" Then
                fusohorario = Mid(fusohorario, 5, 2)
                If Not IsNumeric(fusohorario) = True Then
                    CarbonCarregando1.Visible = False
                    MsgBox("Ajuste o Fuso Horário nas Configurações do Sistema", MsgBoxStyle.Information, nomeaplicativo)
                    Exit Sub
                End If
            Else
                fusohorario = "-3"
            End If
            Dim sinal As String = "+"
            If InStr(fusohorario, "-") > 0 Then
                sinal = "-"
            End If
            ' Only the magnitude becomes hours on a midnight time, and the sign is re-added in
            ' front. For example, "-3" gives 03:00 and is formatted as "-0300".
            Dim numerosemsinal As Integer = Convert.ToInt16(fusohorario.Replace("-", ""))
            Dim dtfusohorario As Date = "00:00:00"
            dtfusohorario = dtfusohorario.AddHours(numerosemsinal)
            fusohorario = sinal & Format(dtfusohorario, "HHmm")
            Dim fusohorarioextraescritocadeai As String = fusohorario
            ' The emission timestamp uses the current local time with seconds forced to 00 and the
            ' offset appended, for example "…T14:05:00-0300".
            Dim dataemissaorelogio As String = Format(Now(), "yyyy-MM-dd") & "T" & Format(Now(), "HH:mm") & ":00" & fusohorarioextraescritocadeai

            Dim versaoaplicativo As String = "001"

            ' All records go through this one writer, each ending with vbNewLine. Every field is
            ' concatenated with no separator, so the fixed widths given to the padding helpers
            ' define the layout.
            Using objEscritadorcabecalho As New IO.StreamWriter(arquivodestino, False, System.Text.Encoding.GetEncoding("ISO-8859-1"))
                ' The header joins the record type "01", the marker type, the employer numbers,
                ' the upper-cased company name, both period dates, the emission timestamp, the
                ' offset again and the version "001".
                Dim linhadecabecalho As String = "01" & tipomarcador & cnpjempregador & caepfempregador & cnopempregador & UCase(razaosocialempregador) & datainicialmarcacao & datafinalmarcacao & dataemissaorelogio & fusohorarioextraescritocadeai & versaoaplicativo
                linhadecabecalho = linhadecabecalho & vbNewLine
                objEscritadorcabecalho.Write(linhadecabecalho)
                'gravando dados do relogio
                Dim linhadeinformacoesdorelogio As String = "02"
                Dim modelorepconfigurado As String = classeconfiguracoes.Retorna_opcaotexto_padrao("134", FuncoesGerais.App_Path)
                ' The model field is "1" passed through Espacoadireita at width 9 with "0". It is
                ' replaced by setting "134" only when that setting is non-empty and numeric, and
                ' the same value is reused in every record 05.
                Dim modelorelogio As String = FuncoesGerais.Espacoadireita("1", 9, "0")
                If Not modelorepconfigurado = "" And IsNumeric(modelorepconfigurado) Then
                    modelorelogio = FuncoesGerais.Espacoadireita(modelorepconfigurado, 9, "0")
                End If
                Dim tiporelogio As String = "3"
                Dim cnpfabricante As String = "00BR5120220004054"
                linhadeinformacoesdorelogio = "02" & modelorelogio & tiporelogio & cnpfabricante
                linhadeinformacoesdorelogio = linhadeinformacoesdorelogio & vbNewLine
                objEscritadorcabecalho.Write(linhadeinformacoesdorelogio)
                'gravando dados do relogio
                'retorando funcionarios
                Dim linhadefuncionario03 As String = "03"
                Dim contador As Integer = 0
                ' Each employee takes 68 list entries. Code, name and number sit at offsets 0, 3
                ' and 4, and contador counts one record 03 per employee for the trailer.
                For cx35 As Integer = 0 To funcionarios.Count - 1 Step 67 + 1
                    contador = contador + 1
                    Dim codigofuncionario As String = funcionarios(cx35 + 0) 'codigo funcionario
                    Dim caepffuncionario As String = funcionarios(cx35 + 4) 'pis
                    'se vier pis eliminar pontos
                    caepffuncionario = caepffuncionario.Replace(".", "").Replace(" ", "").Replace("-", "")
                    Dim nomefuncionario As String = funcionarios(cx35 + 3) 'Nome
                    linhadefuncionario03 = "03" & FuncoesGerais.Espacoaesquerda(codigofuncionario, 9, "0") & FuncoesGerais.Espacoaesquerda(caepffuncionario, 11, "0") & FuncoesGerais.Espacoaesquerda(nomefuncionario, 150, " ")
                    linhadefuncionario03 = linhadefuncionario03 & vbNewLine
                    objEscritadorcabecalho.Write(linhadefuncionario03)
                Next
                'retorando funcionarios

                'Retornando Configurações
                Dim linhaconfiguracoes04 As String = "04"
                Dim contador2 As Integer = 0
                ' Each schedule takes 7 entries: the code at offset 1 and two entry/exit pairs at
                ' offsets 3 to 6. contador2 counts the records 04.
                For cx35 As Integer = 0 To horarios.Count - 1 Step 6 + 1
                    contador2 = contador2 + 1
                    Dim codigohorario As String = horarios(cx35 + 1)
                    codigohorario = FuncoesGerais.Espacoadireita(codigohorario, 30, "0")
                    Dim entrada1 As String = horarios(cx35 + 3)
                    Dim saida1 As String = horarios(cx35 + 4)
                    Dim entrada2 As String = horarios(cx35 + 5)
                    Dim saida2 As String = horarios(cx35 + 6)
                    Dim cargahoraria As String = FuncoesGerais.Relatorios.tempototalasertrabalhadoch(entrada1, saida1, entrada2, saida2)
                    ' Convert.ToDateTime rejects an hour of 24, so a full-day total is mapped to
                    ' midnight, which then yields 0 minutes.
                    If cargahoraria = "24:00:00" Then
                        cargahoraria = "00:00:00"
                    End If
                    Dim stsegundos As TimeSpan = Convert.ToDateTime(cargahoraria).TimeOfDay
                    ' The workload is stored as whole minutes despite the variable name. For
                    ' example, "08:00:00" becomes 480, which is written 12 wide.
                    Dim insegundos As Integer = stsegundos.TotalMinutes
                    entrada1 = entrada1.Replace(":", "")
                    saida1 = saida1.Replace(":", "")
                    entrada2 = entrada2.Replace(":", "")
                    saida2 = saida2.Replace(":", "")
                    linhaconfiguracoes04 = "04" & codigohorario & FuncoesGerais.Espacoaesquerda(insegundos, 12, "0") & entrada1 & saida1 & entrada2 & saida2
                    linhaconfiguracoes04 = linhaconfiguracoes04 & vbNewLine
                    objEscritadorcabecalho.Write(linhaconfiguracoes04)
                Next
                'Retornando Configurações

                'Inicio Inserções Carbon Seja fez Inserção
                'acrescentando na sessao 5 horarios
                ' verificando datas sem cargas
                Dim contador6 As Integer = 0
                Dim listamarcacoescorrigidas As New List(Of String)
                ' Each inserted marking takes 6 entries: date, hour, employee, key and moment at
                ' offsets 1 to 5. One record 05 is written per marking, including discarded ones,
                ' and contador6 counts them.
                For cx35 As Integer = 0 To datasinseridas.Count - 1 Step 5 + 1
                    contador6 = contador6 + 1
                    Dim codigofuncionario7 As String = datasinseridas(cx35 + 3)
                    Dim datamarcacao7 As String = datasinseridas(cx35 + 1)
                    Dim horamarcacao7 As String = datasinseridas(cx35 + 2)
                    Dim momentomarcacao7 As String = datasinseridas(cx35 + 5)
                    Dim chavetr As String = datasinseridas(cx35 + 4)
                    ' The stored date text and "HH:mm" hour are joined with ":00" seconds, so both
                    ' must parse in the current culture.
                    Dim dtdatamarcacao7 As Date = Convert.ToDateTime(datamarcacao7 & " " & horamarcacao7 & ":00")
                    Dim dataemissaorelogio5 As String = Format(dtdatamarcacao7, "yyyy-MM-dd") & "T" & Format(dtdatamarcacao7, "HH:mm") & ":00" & fusohorarioextraescritocadeai
                    Dim linhadeinsercao5 As String = "05" + FuncoesGerais.Espacoaesquerda(codigofuncionario7, 9, "0") + dataemissaorelogio5 + modelorelogio
                    'ver se monta entrada ou saida com base na quantidade de informacoes
                    Dim tiposequencia As String = "E"
                    Dim qtdderegistros As Integer = 0
                    Dim chdianalista As String = " "
                    ' A marking that is not discarded is appended to listamarcacoescorrigidas as
                    ' an employee/date-time pair. The count then includes every earlier marking
                    ' from this loop for the same employee and day, plus this one, so the result
                    ' depends on the order the rows arrive.
                    If Verificaseexistehoradesconsideradanalista(dadosdesconsiderados, dtdatamarcacao7, codigofuncionario7) = False Then
                        listamarcacoescorrigidas.Add(codigofuncionario7)
                        listamarcacoescorrigidas.Add(dtdatamarcacao7)
                        qtdderegistros = RetornaTotalSequenciamarcacoes(listamarcacoescorrigidas, codigofuncionario7, dtdatamarcacao7.Date)
                        ' An odd count is an entry and an even count is an exit. For example, the
                        ' 1st, 2nd and 3rd markings of a day give E, S, E.
                        If qtdderegistros Mod 2 <> 0 Then
                            tiposequencia = "E"
                        Else
                            tiposequencia = "S"
                        End If
                        ' Only the first entry of the day carries the day's expected workload,
                        ' looked up from the employee's workload and the monthly table. Later
                        ' markings get 30 spaces.
                        If qtdderegistros = 1 And tiposequencia = "E" Then
                            Dim cargahoraria1 As String = RetornaCargaHorariaFuncionarionaLista(codigofuncionario7, funcionarios)
                            chdianalista = FuncoesGerais.Relatorios.Retornachdodianalista(dtdatamarcacao7, cargahoraria1, cargahorariapormes)
                            chdianalista = FuncoesGerais.Espacoaesquerda(chdianalista, 30, " ")
                        Else
                            chdianalista = FuncoesGerais.Espacoaesquerda(" ", 30, " ")
                        End If
                    Else
                        ' A discarded marking is typed "D". Its count stays 0, written as "000",
                        ' and chdianalista keeps the single space set above.
                        tiposequencia = "D"
                    End If
                    linhadeinsercao5 = linhadeinsercao5 & (tiposequencia)
                    linhadeinsercao5 = linhadeinsercao5 & Format(qtdderegistros, "00#")
                    ' Moment "4" is written as "I" and always carries the key. Any other moment is
                    ' "O" and carries the key only when the marking is discarded, otherwise 150
                    ' blanks.
                    If momentomarcacao7 = "4" Then
                        linhadeinsercao5 = linhadeinsercao5 & "I" & chdianalista & FuncoesGerais.Espacoaesquerda(chavetr, 150, " ")

                    Else
                        linhadeinsercao5 = linhadeinsercao5 & "O" & chdianalista
                        If tiposequencia = "D" Then
                            linhadeinsercao5 = linhadeinsercao5 & FuncoesGerais.Espacoaesquerda(chavetr, 150, " ")
                        Else
                            linhadeinsercao5 = linhadeinsercao5 & FuncoesGerais.Espacoaesquerda(" ", 150, " ")
                        End If

                    End If
                    linhadeinsercao5 = linhadeinsercao5 & vbNewLine
                    objEscritadorcabecalho.Write(linhadeinsercao5)
                Next
                'fim Inserções Carbon Seja fez Inserção
                'fim gravando dados do relogio
                Dim contador7 As Integer = 0
                ' A second pass over the same employee list writes one record 06 per employee,
                ' with the cleaned number padded to 30 with spaces. contador7 counts these
                ' records.
                For cx35 As Integer = 0 To funcionarios.Count - 1 Step 67 + 1
                    contador7 = contador7 + 1
                    Dim codigofuncionario7 As String = funcionarios(cx35 + 0) 'codigo funcionario
                    Dim caepffuncionario7 As String = funcionarios(cx35 + 4) 'pis
                    'se vier pis eliminar pontos
                    caepffuncionario7 = caepffuncionario7.Replace(".", "").Replace(" ", "").Replace("-", "")
                    Dim nomefuncionario7 As String = funcionarios(cx35 + 3) 'Nome
                    Dim linhadefuncionario06 As String = "06" & FuncoesGerais.Espacoaesquerda(codigofuncionario7, 9, "0") & FuncoesGerais.Espacoaesquerda(caepffuncionario7, 30, " ")
                    linhadefuncionario06 = linhadefuncionario06 & vbNewLine
                    objEscritadorcabecalho.Write(linhadefuncionario06)

                Next

                'Banco de Horas por empregado

                Dim contador8 As Integer = 0
                Dim banco = New zalratec.Dadosbancodehoras()
                Dim bancoporperiodo = banco.RetornadadosBancodeHorasporperiodo(bdatainicio, bdatafinal, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                ' Each hour-bank row takes 9 entries: employee at offset 2, time at 4, the value
                ' at 5 and type at 7. contador8 counts one record 07 per row.
                For cx35 As Integer = 0 To bancoporperiodo.Count - 1 Step 8 + 1
                    contador8 = contador8 + 1
                    Dim linhadefuncionario08 As String = FuncoesGerais.Espacoaesquerda(bancoporperiodo(cx35 + 2), 9, "0")
                    Dim totalminutos As String = bancoporperiodo(cx35 + 4)
                    Dim inex As String = bancoporperiodo(cx35 + 5)
                    ' The time text is converted to minutes before being padded to 12 digits.
                    totalminutos = FuncoesGerais.horasemminutos(totalminutos)
                    Dim linha07 As String = "07" + linhadefuncionario08 + "3"
                    linha07 = linha07 + FuncoesGerais.Espacoaesquerda(inex, 10, "0") + FuncoesGerais.Espacoaesquerda(totalminutos, 12, "0")
                    ' tipo 1 (a positive balance) is written as 1 and any other as 2.
                    If bancoporperiodo(cx35 + 7) = "1" Then
                        linha07 = linha07 + "1"
                    Else
                        linha07 = linha07 + "2"
                    End If

                    linha07 = linha07 + vbNewLine
                    objEscritadorcabecalho.Write(linha07)
                Next
                'Banco de Horas por empregado

                'Gravando dados Sobre o software REP


                Dim nomeaplicativo0009 As String = "Ponto Digital ObnoVex"
                ' The version is read from the label on FrmSobre, padded to 8 with spaces.
                Dim versao0009 As String = FrmSobre.lblversao.Text
                Dim tipomarcador0009 As String = "1"
                Dim cnpmarcador0009 As String = "00000000000000"
                Dim razaodafabricante0009 As String = "EMPRESA FABRICANTE EXEMPLO ME"
                Dim emaildafabricante0009 As String = "suporte@fabricante.example"
                ' Record 08 holds the application name (150 wide), version, marker type,
                ' manufacturer number, manufacturer name (150) and e-mail (50). It is written
                ' exactly once, which matches the fixed count of 1 given for it in the trailer.
                Dim linha0009 As String = "08" & FuncoesGerais.Espacoaesquerda(nomeaplicativo0009, 150, " ") & FuncoesGerais.Espacoadireita(versao0009, 8, " ") & tipomarcador0009 & cnpmarcador0009 & FuncoesGerais.Espacoaesquerda(razaodafabricante0009, 150, " ") & FuncoesGerais.Espacoaesquerda(emaildafabricante0009, 50, " ")
                linha0009 = linha0009 & vbNewLine
                objEscritadorcabecalho.Write(linha0009)
                'Gravando dados Sobre o software REP

                'gravando trailer
                Dim tipoarquivo9 As Integer = 1
                Dim qtdderegistrosfinal9 As Integer = 1
                Dim qtdderegistrosultimalinha As Integer = 1
                ' The trailer writes nine-digit counts in order: the file type and a total fixed
                ' at 1, then the counters for records 03 to 07, then 1 for record 08.
                Dim linha9 As String = "09" & FuncoesGerais.Espacoaesquerda(tipoarquivo9, 9, "0")
                linha9 = linha9 & FuncoesGerais.Espacoaesquerda(qtdderegistrosfinal9, 9, "0")  'qtd de registros
                linha9 = linha9 & FuncoesGerais.Espacoaesquerda(contador, 9, "0") 'registros tipoe 3
                linha9 = linha9 & FuncoesGerais.Espacoaesquerda(contador2, 9, "0") 'registros tipoe 4
                linha9 = linha9 & FuncoesGerais.Espacoaesquerda(contador6, 9, "0") 'registros tipoe 5
                linha9 = linha9 & FuncoesGerais.Espacoaesquerda(contador7, 9, "0") 'registros tipoe 6
                linha9 = linha9 & FuncoesGerais.Espacoaesquerda(contador8, 9, "0") 'registros tipoe 7
                linha9 = linha9 & FuncoesGerais.Espacoaesquerda(qtdderegistrosultimalinha, 9, "0") 'registros tipoe 8
                linha9 = linha9 & vbNewLine
                objEscritadorcabecalho.Write(linha9)
                'gravando trailer
                objEscritadorcabecalho.Close()
            End Using
            CarbonCarregando1.Visible = False

            Dim contents As String = ""
            ' The file is reread exactly as written, line endings included, so the signature
            ' covers the same text that stays in the file.
            Using sr As New IO.StreamReader(arquivodestino, System.Text.Encoding.GetEncoding("ISO-8859-1"))
                contents = sr.ReadToEnd()
            End Using
            ' The certificate number typed in the form takes precedence over the employer's number
            ' when it is not blank.
            Dim cnpjacinatura As String = cnpjempregador
            If TxtCNPJCERTIFICADO.Text.Trim <> "" Then
                cnpjacinatura = TxtCNPJCERTIFICADO.Text
            End If
            Dim result As Byte() = Sign(contents, cnpjacinatura)
            If Not IsNothing(result) Then
                ' Only the first 100 characters of the decoded signature are appended. The file is
                ' deleted and rewritten as the original text followed by that signature, with no
                ' newline between them.
                Dim nresult As String = GetString(result)
                nresult = Mid(nresult, 1, 100)
                IO.File.Delete(arquivodestino)
                Using objEscritadorcabecalho As New IO.StreamWriter(arquivodestino, False, System.Text.Encoding.GetEncoding("ISO-8859-1"))
                    objEscritadorcabecalho.Write(contents)
                    objEscritadorcabecalho.Write(nresult)
                End Using
            Else
                ' Without a signature, the file stays on disk unsigned. The certificate frame is
                ' shown, prefilled with the employer's number only if the box is empty.
                If TxtCNPJCERTIFICADO.Text.Trim = "" Then
                    TxtCNPJCERTIFICADO.Text = cnpjempregador
                End If
                FrameCNPJCertificado.Visible = True


            End If

            ' The success prompt appears whether or not signing worked. Process.Start opens the
            ' path with the application associated with .txt files.
            If MsgBox("Arquivo Gerado com Sucesso!" & vbCr & "Deseja Visualiza-lo?" & vbCr & "Caminho: " & arquivodestino, MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.Yes Then
                If ArquivoExiste(arquivodestino) Then
                    Diagnostics.Process.Start(arquivodestino)
                Else
                    FrmTelaPrincipal.StatusServidor.Text = "Arquivo não encontrado: " & arquivodestino
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' The list holds pairs of employee code and date-time text, read two entries at a time. The
    ''' function counts the pairs whose code matches and whose parsed date equals the given day,
    ''' ignoring the time.
    ''' </summary>
    Private Function RetornaTotalSequenciamarcacoes(ByVal listamarcacoes As List(Of String), ByVal codigofuncionario As String, data As Date) As Integer
        RetornaTotalSequenciamarcacoes = 0
        For x = 0 To listamarcacoes.Count - 1 Step 1 + 1
            If codigofuncionario = listamarcacoes(x) And data.Date = Convert.ToDateTime(listamarcacoes(x + 1)).Date Then
                RetornaTotalSequenciamarcacoes = RetornaTotalSequenciamarcacoes + 1
            End If
        Next
    End Function
    ''' <summary>
    ''' The function removes the first pair whose code and date text both match exactly, changing
    ''' the caller's list in place, and returns that same list. If nothing matches, the list is
    ''' returned unchanged.
    ''' </summary>
    Private Function RemoveEntradanaLista(ByVal codigofuncionario As String, ByVal data As String, ByVal listamarcacoes As List(Of String)) As List(Of String)
        For x = 0 To listamarcacoes.Count - 1 Step 1 + 1
            If codigofuncionario = listamarcacoes(x) And data = listamarcacoes(x + 1) Then
                listamarcacoes.RemoveAt(x + 1)
                listamarcacoes.RemoveAt(x)
                Return listamarcacoes
            End If
        Next
        Return listamarcacoes
    End Function
    ''' <summary>
    ''' The function reports whether any pair matches the code and the exact date text; no parsing
    ''' is done, so format differences make it return False.
    ''' </summary>
    Private Function VerificaSefuncionarioJamarcouEntrada(ByVal codigofuncionario As String, ByVal data As String, ByVal listamarcacoes As List(Of String)) As Boolean
        For x = 0 To listamarcacoes.Count - 1 Step 1 + 1
            If codigofuncionario = listamarcacoes(x) And data = listamarcacoes(x + 1) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Each discarded row takes 7 entries. A marking matches when the date as dd/MM/yyyy equals
    ''' offset 2, the time as HH:mm equals offset 3 and the employee equals offset 4. The comparison
    ''' is plain text, so the stored formats must match exactly.
    ''' </summary>
    Private Function Verificaseexistehoradesconsideradanalista(ByVal listamarcacoesdesconsideradas As List(Of String), dtdt As Date, codigofuncionario As String) As Boolean
        For x = 0 To listamarcacoesdesconsideradas.Count - 1 Step 6 + 1
            If Format(dtdt, "dd/MM/yyyy") = listamarcacoesdesconsideradas(x + 2) And Format(dtdt, "HH:mm") = listamarcacoesdesconsideradas(x + 3) And codigofuncionario = listamarcacoesdesconsideradas(x + 4) Then
                Return True
            End If
        Next
        Verificaseexistehoradesconsideradanalista = False
    End Function

    Private Sub CmdAutoDetectaLeitor_Click(sender As Object, e As EventArgs) Handles CmdAutoDetectaLeitor.Click
        DetectarLeitorBiometrico(lblleitordescrito, PicLeitorDetectado)
    End Sub
    Private Sub FrameQRCODE_Paint(sender As Object, e As PaintEventArgs) Handles FrameQRCODE.Paint

    End Sub

    Private Sub FrameUtilitarios_Paint(sender As Object, e As PaintEventArgs) Handles FrameUtilitarios.Paint

    End Sub

    Private Sub CmdSaiBio_Click(sender As Object, e As EventArgs) Handles CmdSaiBio.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The command is encoded as UTF-8, passed to CRC16.ComputeChecksum, and the first four
    ''' characters of the result are returned.
    ''' </summary>
    Public Function RetornaCRC16String(ByVal sCommand As String)
        Return Mid(CRC16.ComputeChecksum(System.Text.Encoding.UTF8.GetBytes(sCommand)), 1, 4)
    End Function
End Class
