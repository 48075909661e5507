' Imports a punch-record file, loaded line by line into the listalida list view, into the punch
' table in two passes. Carregalistaarquivoafd fills listalida from a file, and
' modificaarquivoselecionandopis can first cut a file down to the lines containing one PIS.
' gravardados then walks the lines, reports headers, employee-change lines, the trailer and
' unmatched employees as nodes in the resultados tree, and turns each accepted punch line into a
' row of listatratada through enviarparalistatratardados or its matricula variant.
' separaregravaritens reads those rows back by fixed subitem index and inserts each punch not
' already in the period list, so the column order written and the indices read must stay in step.
' The shared flags relatoriocancelado and gravacaocancelada are polled inside the loops to stop
' early.
Imports System.IO
Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports CarbonOffline.Carbon
Imports zalratec

Partial Public Class FrmMensagens
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs step 1 over listalida, then step 2 through separaregravaritens, and returns True once
    ''' the results screen is shown. It returns False on an empty list, on a cancel from the flag or
    ''' from a prompt, and on any exception caught below. Two prompts can restart the whole import
    ''' by calling this function again after a quick registration; the outer call then returns
    ''' without using the inner call's result.
    ''' </summary>
    Public Function gravardados() As Boolean
        Dim item As ListViewItem
        Dim TratarMarcacao As Integer

        Dim linhas As String
        Dim numerorep As String
        Dim funcionariosMarcacao As String
        Dim nomefuncionario As String
        Dim PISfuncionario As String
        Dim SerialrepFuncionario As String = String.Empty
        Dim PosicaoRecord As Integer
        Dim Marcacao As String
        Dim tiporeplocalizado As Integer
        Dim origemmarcacao As Integer = 0
        Dim MarcadorTrilobit As String
        Dim ListaFuncionario As New List(Of String)
        Dim Classedadosinseridos As New Dadosinseridos
        Dim dataminimaafd As String
        Dim datamaximaafd As String

        'esta função acessa os dados da lista e envia para gravar na tabela de ponto.
        Cmdselecioneafd.Enabled = False
        Dim Quantidaderegistros As Integer

        Dim ListaInseridos As New List(Of String)
        'Validar período do arquivo
        Quantidaderegistros = listalida.Items.Count

        ' These reads are made only when listalida has at least three items, before the Try and the
        ' empty check below. The start date is columns 11 to 18 of the third line and the end date
        ' comes from the third item from the end.
        If Quantidaderegistros >= 3 Then
            dataminimaafd = Mid(listalida.Items(2).SubItems(1).Text, 11, 8)
            datamaximaafd = Mid(listalida.Items(Quantidaderegistros - 3).SubItems(1).Text, 11, 8)
        End If
        ' Reshapes the ddmmyyyy text into dd/mm/yyyy; Mid from column 5 with no length keeps
        ' everything that remains, so the year is whatever follows the month.
        dataminimaafd = Mid(dataminimaafd, 1, 2) & "/" & Mid(dataminimaafd, 3, 2) & "/" & Mid(dataminimaafd, 5)
        datamaximaafd = Mid(datamaximaafd, 1, 2) & "/" & Mid(datamaximaafd, 3, 2) & "/" & Mid(datamaximaafd, 5)
        ' The overlay shows the period found above before the employee and period lookups run, and
        ' DoEvents lets it paint first.
        IniciaCarbonCarregando(CarbonCarregando1, "Aguarde..." & vbCr & "Analisando Marcações do Período" & vbCr & "Data início: " & dataminimaafd & " Data Fim: " & datamaximaafd, Me.Height, Me.Width)
        CarbonCarregando1.Visible = True
        FuncoesGerais.DoEvents()

        ' Every later lookup by name, PIS, code or matricula in this function searches this one
        ' list, so an employee registered during the run is not in it until the function is called
        ' again.
        ListaFuncionario = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, False)
        ' The punches already inserted for the period are loaded only when both bounds parse as
        ' dates; otherwise ListaInseridos stays the empty list created above, and step 2 compares
        ' against an empty list.
        If IsDate(dataminimaafd) And IsDate(datamaximaafd) Then
            ListaInseridos = Classedadosinseridos.Retornalistainseridosnoperiodo(dataminimaafd, datamaximaafd, tipobasedados, ConexaoClienteCrypt)
        End If

        ' Cleared before the loop, which checks it after each DoEvents, so a cancel set while
        ' events are pumped stops the import at the next line.
        relatoriocancelado = False
        resultados.Nodes.Clear()
        ' A restart after a quick registration queues every line again.
        listatratada.Items.Clear()

        ' An empty list ends here with status text and the select button re-enabled, before any
        ' step-1 node is added.
        If listalida.Items.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Não há marcações a serem importadas!"
            Cmdselecioneafd.Enabled = True

            Return False
        End If
        Dim utilizamatricula As Boolean = Chkutilizamatricula.Checked
        If utilizamatricula Then
            FuncoesGerais.DoEvents()
        End If

        ' Default REP number of 17 zeros; it is replaced from the first line only in PIS mode, so
        ' in matricula mode this value is passed with every row.
        numerorep = "00000000000000000"
        CarbonCarregando1.Text = "Aguarde... Importando Marcações (passo 1 de 2)"
        resultados.Nodes.Add("PASSO 1 - IMPORTANDO REGISTROS DO ARQUIVO FONTE DE DADOS")
        FuncoesGerais.DoEvents()
        Try
            ' When option 05 is 3, four lines are trimmed from the count the loop uses; the
            ' progress text below still shows the untrimmed item count.
            If FuncoesGerais.Configuracoes.Retorna_opcaoint_padrao("05", FuncoesGerais.App_Path) = 3 Then
                'Caso o REP seja da Control ID, houve um formato diferente. As últimas 4 linhas não podem ser consideradas pois contem apenas numeros do PIS + Data/hora.
                Quantidaderegistros = Quantidaderegistros - 4
            End If
            For PosicaoRecord = 0 To (Quantidaderegistros - 1)
                CarbonCarregando1.Text = "Importando Marcações..." & vbCrLf & Format(PosicaoRecord + 1, "0#") & " de " & Format(listalida.Items.Count, "0#")
                FuncoesGerais.DoEvents()
                If relatoriocancelado Then
                    Return False
                End If
                item = listalida.Items(PosicaoRecord)
                Marcacao = item.SubItems(1).Text
                If PosicaoRecord = 0 And utilizamatricula = False Then
                    ' Columns 188 to 204 of the first line give the 17-character REP number that
                    ' is passed with every punch from this file.
                    numerorep = Mid(Marcacao, 188, 17)
                End If
                If relatoriocancelado Then
                    Return False
                End If
                linhas = item.SubItems(1).Text
                ' Columns 23 to 34 are taken as the employee PIS on punch lines; square brackets
                ' are stripped, so "[1234567890]" becomes "1234567890" before the IsNumeric test.
                funcionariosMarcacao = Mid(linhas, 23, 12)
                funcionariosMarcacao = funcionariosMarcacao.Replace("]", "")
                funcionariosMarcacao = funcionariosMarcacao.Replace("[", "")
                ' InStr is 1-based and gives 0 when the text is absent, so any positive value
                ' selects the marker branch below unless an earlier branch matched.
                tiporeplocalizado = InStr(1, linhas, "TRILOBIT")
                ' Branch order matters: in PIS mode the first line, when longer than 40
                ' characters, is treated as the header, shows columns 38 to 187 trimmed, and never
                ' reaches punch handling.
                If PosicaoRecord = 0 And linhas.Length > 40 And utilizamatricula = False Then
                    MarcadorTrilobit = Mid(linhas, 38, 150)
                    MarcadorTrilobit = MarcadorTrilobit.Trim
                    Dim recnumero1 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(13) & ": " & MarcadorTrilobit)
                    recnumero1.ImageIndex = 2
                    resultados.Nodes.Add(recnumero1)
                    recnumero1.Collapse()
                ElseIf linhas.Length = 34 And utilizamatricula = True Then
                ElseIf tiporeplocalizado > 0 Then
                    'Rep Control iD
                    Dim recnumero2 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(10) & Mid(linhas, 50))
                    recnumero2.ImageIndex = 2
                    resultados.Nodes.Add(recnumero2)
                    recnumero2.Collapse()
                ElseIf linhas.Length < 34 And Mid(linhas, 10, 1) = "3" Then
                    'Verificar inclusão da inconsitência quando a quebra de lionha falhar e concatenar duas ou mais linhas
                    'Erro provocado no REP QUando gravam duas marcações sucessivas e uma não respeita a quebra de linha
                    Dim recquebra1 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(9) & " - linha" & PosicaoRecord)
                    recquebra1.ImageIndex = 1
                    resultados.Nodes.Add(recquebra1)
                    recquebra1.Collapse()
                Else
                    ' Column 23 is tested for a letter before punch handling; on punch lines that
                    ' column holds a PIS digit, so these letter branches do not catch them.
                    If Mid(linhas, 23, 1) = "I" Then
                        'Verificar se este funcionário está cadastrado no sistema.
                        nomefuncionario = Trim(Mid(linhas, 36, 52))
                        nomefuncionario = nomefuncionario.Replace("'", "")
                        PISfuncionario = Mid(linhas, 24, 12)

                        ' An employee already on the list by name only gets an informational node;
                        ' nothing is written for this line.
                        If Relatorios.Verificasenomefuncionariosexistenalista(ListaFuncionario, nomefuncionario) = True Then
                            Dim recinclusao1 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(11) & ": " & nomefuncionario & "PIS:" & PISfuncionario)
                            recinclusao1.ImageIndex = 1
                            resultados.Nodes.Add(recinclusao1)
                            recinclusao1.Collapse()
                        Else
                            ' Exibir aviso de PIS para registrar o cadastro
                            Select Case MsgBox("ATENÇÃO: Cadastro de Funcionário não Localizado!" & vbCr & "Nome:" & nomefuncionario & vbCr & "Deseja efetuar o cadastramento rápido no Ponto Digital?", vbQuestion + vbOKCancel + vbAbortRetryIgnore, nomeaplicativo)
                                ' Yes registers the employee and can restart the import, No falls
                                ' through to the warning node below, and any other answer ends the
                                ' import with False.
                                Case MsgBoxResult.Yes
                                    Dim Cadastrorealizado As Boolean
                                    Cadastrorealizado = CadastroRapidoFuncionario(nomefuncionario, PISfuncionario)
                                    If MsgBox("Deseja reiniciar o processo de Importação ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, nomeaplicativo) = MsgBoxResult.Yes Then
                                        ' The restart runs a full import, including its own
                                        ' Finally, and this call then returns False whatever the
                                        ' restart returned.
                                        gravardados()
                                        Return False
                                    End If
                                Case MsgBoxResult.No
                                Case Else
                                    Return False
                            End Select
                            Dim recnaoincluidos2 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(11) & ": " & nomefuncionario & "PIS:" & PISfuncionario & "(Realizar Cadastro no Sistema)")
                            recnaoincluidos2.ImageIndex = 3
                            resultados.Nodes.Add(recnaoincluidos2)
                            recnaoincluidos2.Collapse()
                        End If
                    ElseIf Mid(linhas, 23, 1) = "E" Then
                        ' The text runs from column 36 for Length - 37 characters, which drops the
                        ' last two; an 87-character line shows columns 36 to 85.
                        Dim recntalismareportada As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(14) & ": " & Mid(linhas, 36, linhas.Length - 37))
                        recntalismareportada.ImageIndex = 3
                        resultados.Nodes.Add(recntalismareportada)
                        recntalismareportada.Collapse()
                    ElseIf Mid(linhas, 23, 1) = "A" Then
                        Dim recntalismareportadaimpedimento As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(15) & ": " & Mid(linhas, 36, linhas.Length - 37))
                        recntalismareportadaimpedimento.ImageIndex = 3
                        resultados.Nodes.Add(recntalismareportadaimpedimento)
                        recntalismareportadaimpedimento.Collapse()
                    ElseIf Mid(linhas, 1, 9) = "999999999" Then
                        'Trailer - Final do arquivo
                        'Esta é a última linha do arquivo
                        Dim recnumero As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(12) & "Total de Linhas: " & PosicaoRecord)
                        ' PosicaoRecord is zero-based, so the total shown is the trailer's index,
                        ' one less than its line number.
                        recnumero.ImageIndex = 2
                        resultados.Nodes.Add(recnumero)
                        recnumero.Collapse()
                    Else
                        ' Deverá tratar marcação
                        'Verificar número sequencial. Caso este número do registro no REP seja maior que o maximo número de columns da tabela de pontos, ele não deve ser considerado
                        'Separar a marcação apenas se o código no caso for numeros, quando não for marcação é saida de relatórios e todos já foram processados nos casos acima.
                        If Mid(linhas, 10, 1) = "3" And utilizamatricula = False Then
                            ' Only an all-numeric PIS is looked up; anything else leaves the code
                            ' empty and takes the not-found path.
                            If IsNumeric(funcionariosMarcacao) Then
                                SerialrepFuncionario = Relatorios.Retornacodfuncionariopelopisnalista(ListaFuncionario, funcionariosMarcacao)
                            Else
                                SerialrepFuncionario = ""
                            End If
                            If SerialrepFuncionario <> String.Empty Then
                                ' A code that is returned but is absent from the list, is zero or
                                ' is blank gets a not-found node, and the line is skipped.
                                If Relatorios.Verificasecodigofuncionarioexistenalista(ListaFuncionario, SerialrepFuncionario) = False Or SerialrepFuncionario = 0 Or SerialrepFuncionario.Trim = "" Then
                                    Dim recnaoincluidos1 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(4) & ": " & funcionariosMarcacao & " - linha" & PosicaoRecord & " : Realizar Cadastro no Sistema")
                                    recnaoincluidos1.ImageIndex = 0
                                    resultados.Nodes.Add(recnaoincluidos1)
                                    recnaoincluidos1.Collapse()
                                    Continue For
                                End If
                            Else
                                'gerar a mensagem de não localizado
                                Dim recnaoincluidos2 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(4) & ": " & funcionariosMarcacao & " - linha" & PosicaoRecord & " : Realizar Cadastro no Sistema")
                                recnaoincluidos2.ImageIndex = 0
                                ' With the quick-registration box checked, the user is asked for a
                                ' name for this PIS; the answer leads to a cancel, a restart or a
                                ' plain not-found node.
                                If chkrealizacadastro.Checked = True Then
                                    ' Deve pausar irá exibir a janela de gravaçaõ de nome
                                    Dim Nome As String = InputBox("DIGITE O NOME DO FUNCIONÁRIO COM NÚMERO DO PIS ABAIXO:" & vbCrLf & "PIS: " & funcionariosMarcacao, "CADASTRO NÃO LOCALIZADO!", "", -1, -1)
                                    ' The cancel path restores the initial screen and returns
                                    ' False; the Finally then hides the overlay.
                                    If Nome Is String.Empty Then
                                        'Cancelando a Importação
                                        FrmTelaPrincipal.StatusServidor.Text = "Importação Cancelada!"
                                        CMdinicianovaimportacao.Visible = False
                                        frameinicial.Visible = True
                                        resultados.Visible = False
                                        Cmdselecioneafd.Enabled = True
                                        Cmdselecioneafd.Visible = True
                                        Return False
                                    End If
                                    If Nome <> "" Then
                                        Dim Cadastrorealizado As Boolean
                                        Cadastrorealizado = CadastroRapidoFuncionario(Nome, funcionariosMarcacao)
                                        If Cadastrorealizado = True Then
                                            MsgBox("Cadastro Realizado com Sucesso!" & vbCr & "O processo de importação será Reiniciado!", MsgBoxStyle.Information, nomeaplicativo)
                                            ' A successful registration restarts the import from
                                            ' the first line so that this punch can be matched; a
                                            ' failed one falls through to the not-found node.
                                            gravardados()
                                            Return True
                                        End If
                                    End If
                                End If
                                resultados.Nodes.Add(recnaoincluidos2)
                                recnaoincluidos2.Collapse()
                                Continue For
                            End If
                        ElseIf utilizamatricula = False Then
                            ' In PIS mode, any remaining line whose column 10 is not 3 is skipped
                            ' without a node.
                            Continue For
                        End If
                        ' In matricula mode the employee key is everything from column 31 onwards,
                        ' and a blank code from the lookup skips the line with a not-found node.
                        If utilizamatricula = True Then
                            Dim matanalisada As String
                            matanalisada = Mid(linhas, 31)
                            'caso matricula
                            SerialrepFuncionario = Relatorios.Retornacodigopelamatriculanalista(ListaFuncionario, matanalisada)
                            If SerialrepFuncionario.Trim = "" Then
                                Dim recnaoincluidos3 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(17) & ": " & matanalisada & " - linha" & PosicaoRecord & " : Realizar Cadastro no Sistema")
                                recnaoincluidos3.ImageIndex = 0
                                resultados.Nodes.Add(recnaoincluidos3)
                                recnaoincluidos3.Collapse()
                                Continue For
                            End If
                        End If
                        'Identificando o modelo do rep de acordo com tipos tratados na rotina de Tipificação - Coluna 1 não pode estar em branco.
                        ' Em tipos diferentes deve validar se o codigo do funcionario é resultante de importação de matrícula ou não.
                        TratarMarcacao = 16 '16 = funcao não pode ser completada
                        If TratarMarcacao > 0 And SerialrepFuncionario <> "" AndAlso TratarMarcacao = 1 Then
                            'Trilobit ou 63020. Não estmos gravando registro no banco, apenas inserindo na string e retornando a FUNÇÃO PRINCIPAL DE IMPORTAÇÃO
                            'gravar o código do funcionário relacionandoa com o PIS que está no marcador tirilobit151 ou 63020
                            enviarparalistatratardados(listatratada, linhas, SerialrepFuncionario, numerorep, origemmarcacao)
                            Dim recnumero1 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(TratarMarcacao) & " - linha" & PosicaoRecord)
                            recnumero1.ImageIndex = 1
                            resultados.Nodes.Add(recnumero1)
                            recnumero1.Collapse()
                        Else
                            'Grava os dados na string listatratada de acordo com o tipo de tratamento.
                            Dim tipotratamentoparametro As Integer
                            ' The PIS formatter appends one row to listatratada and returns -1 on
                            ' success, or a positive error code without adding a row; a positive
                            ' result from either call is reported as a node with the line index.
                            If utilizamatricula = False Then
                                'caso ponto digital que utiliza pis como identificação de funcionário
                                tipotratamentoparametro = enviarparalistatratardados(listatratada, linhas, SerialrepFuncionario, numerorep, origemmarcacao)
                            Else
                                'Caso utilização de matricula o método é diferente
                                tipotratamentoparametro = enviarparalistatratardadospadraomatricula(listatratada, linhas, SerialrepFuncionario, numerorep, origemmarcacao)
                            End If
                            If tipotratamentoparametro > 0 Then
                                Dim recnumero1 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(tipotratamentoparametro) & " - linha" & PosicaoRecord)
                                recnumero1.ImageIndex = 1
                                resultados.Nodes.Add(recnumero1)
                                recnumero1.Collapse()
                            End If
                        End If
                    End If
                End If
            Next
            'Neste ponto gravamos efetivamente ou iniciamos a gravação das marcações na tabela do servidor
            If separaregravaritens(origemmarcacao, ListaInseridos) Then
                ' The overlay is hidden and success is reported only when step 2 returns True; the
                ' results screen below is shown either way.
                CarbonCarregando1.Visible = False
                FrmTelaPrincipal.StatusServidor.Text = "Marcações Gravadas com Sucesso!"
            End If
            frameinicial.Visible = False
            resultados.Visible = True
            Cmdselecioneafd.Enabled = True
            Cmdselecioneafd.Visible = False
            CMdinicianovaimportacao.Visible = True
            Return True
        Catch EX As Exception
            ' Inside the Catch, Err.Description holds the caught exception's message, cut to 150
            ' characters for the status bar.
            Dim erroreportado As String = Err.Description
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Importar AFD - " & Mid(erroreportado, 1, 150)
            Return False
        Finally
            ' Finally also runs for every Return inside the Try, including cancels and restarts,
            ' so the overlay is hidden and the button re-enabled on those paths too.
            CarbonCarregando1.Visible = False
            Cmdselecioneafd.Enabled = True
        End Try
    End Function


    ''' <summary>
    ''' Registers an employee under the next free code and reports whether the store call returned a
    ''' numeric result.
    ''' </summary>
    Private Function CadastroRapidoFuncionario(NomeFuncionario As String, PIS As String) As Boolean
        Dim Classedadosfuncionarios As New zalratec.Dadosfuncionarios
        Dim Dadosfuncionario As New Dadosfuncionarios.funcionariosObj
        Dim codigonovofuncionario As Integer
        codigonovofuncionario = classebuscafuncionarios.RetornaMaiorcodigoCadastradofuncionarios(tipobasedados, ConexaoClienteCrypt)
        ' The new code is the highest existing one plus one, so 57 becomes 58; the same number is
        ' used as the bar code.
        codigonovofuncionario = codigonovofuncionario + 1
        With Dadosfuncionario
            .codigo = codigonovofuncionario
            'gravar os dados funcionario
            .barras = codigonovofuncionario
            ' The registration date is today's date as text formatted dd/MM/yyyy.
            .datacadastro = Format(Now, "dd/MM/yyyy")
            .nome = NomeFuncionario
            .PIS = PIS
            .obs = "Cadastro Importado de AFD"
            .ativo = True
            .tiposalario = 1
        End With
        Dim retornogravacaofuncionario As String
        retornogravacaofuncionario = Classedadosfuncionarios.Gravarfuncionarios(Dadosfuncionario, tipobasedados, ConexaoClienteCrypt)
        ' Gravarfuncionarios returns text; numeric text counts as success and anything else counts
        ' as failure.
        If IsNumeric(retornogravacaofuncionario) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies to afdtmp.txt under App_Path only those lines of nomearquivo that contain pis, and
    ''' returns the path of the copy.
    ''' </summary>
    Private Function modificaarquivoselecionandopis(ByVal nomearquivo As String, ByVal pis As String) As String
        Dim quebralinha As New Regex("\r\n")
        Dim arquivo As System.IO.StreamReader
        Dim linha As String
        Dim mensagem As String = String.Empty
        Dim ptBR As New System.Globalization.CultureInfo("pt-BR")
        ' The input is decoded with the ANSI code page of the pt-BR culture, the same decoding
        ' that Carregalistaarquivoafd uses.
        arquivo = New System.IO.StreamReader(nomearquivo, System.Text.Encoding.GetEncoding(ptBR.TextInfo.ANSICodePage))
        linha = "0"
        While arquivo.EndOfStream = False
            linha = arquivo.ReadLine()
            ' InStr matches pis as a substring anywhere in the line, not at a fixed column, so any
            ' line containing those digits is kept.
            If InStr(linha, pis) > 0 Then
                mensagem = mensagem & linha & vbCrLf
            End If
        End While
        arquivo.Close()
        Dim caminhoarquivotrabalho As String = FuncoesGerais.App_Path & "\afdtmp.txt"
        ' StreamWriter opened on a path overwrites any earlier afdtmp.txt, so each call replaces
        ' the previous selection.
        Dim writer As New StreamWriter(caminhoarquivotrabalho)
        writer.Write(mensagem)
        writer.Close()
        Return caminhoarquivotrabalho
    End Function

    ''' <summary>
    ''' Fills listalida with one item per file line, numbered from 1 in the item text, with the raw
    ''' line in subitem 1, which is where gravardados reads it. Returns False when the user declines
    ''' a large file, and the loaded items stay in the list.
    ''' </summary>
    Private Function Carregalistaarquivoafd(ByVal caminhoarquivo As String) As Boolean
        listalida.Items.Clear()
        Dim quebralinha As New Regex("\r\n")
        Dim contador As Double
        Dim arquivo As System.IO.StreamReader
        Dim linha As String
        Dim registroincluirLista As TreeNode
        Dim ptBR As New System.Globalization.CultureInfo("pt-BR")

        contador = 1

        arquivo = New System.IO.StreamReader(caminhoarquivo, System.Text.Encoding.GetEncoding(ptBR.TextInfo.ANSICodePage))
        ' ReadLine returns Nothing for an empty file, so no item is added, and the loop below adds
        ' none either.
        linha = arquivo.ReadLine()
        If linha IsNot Nothing Then
            Dim Itemlistview As New ListViewItem
            Itemlistview.Text = contador
            Itemlistview.SubItems.Add(linha)
            listalida.Items.Add(Itemlistview)
            contador = contador + 1
        End If
        ' Reading continues to the end of the file, and empty lines are kept as items.
        While Not arquivo.EndOfStream
            Dim itemadd2 As New ListViewItem
            linha = arquivo.ReadLine()
            itemadd2.Text = contador
            itemadd2.SubItems.Add(linha)
            listalida.Items.Add(itemadd2)
            contador = contador + 1
        End While
        arquivo.Close()
        Dim mensagem As String
        ' The message uses the caminhoafd field, not the caminhoarquivo argument.
        mensagem = "AFD Carregado com Sucesso! Local: " & caminhoafd
        ' Above 1000 lines the user is asked to confirm; declining returns before the status text
        ' and the success node are set.
        If listalida.Items.Count > 1000 Then
            If MsgBox("ATENÇÃO: Foram encontrados " & listalida.Items.Count & " Registros no arquivo!" & vbCr & "Esta operação pode demorar alguns minutos." & vbCr & "Deseja continuar ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then
                Return False
            End If
        End If
        FrmTelaPrincipal.StatusServidor.Text = mensagem
        registroincluirLista = New TreeNode(mensagem)
        registroincluirLista.ImageIndex = 2
        resultados.Nodes.Add(registroincluirLista)
        registroincluirLista.Collapse()
        Return True
    End Function


    Private Sub TabUtilitarios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabUtilitarios.SelectedIndexChanged
        Select Case TabUtilitarios.SelectedIndex
            Case 0
        End Select
    End Sub


    ''' <summary>
    ''' txtpis can be edited only while the box is checked, and it gets focus when the box is turned
    ''' on.
    ''' </summary>
    Private Sub chkselecionapis_CheckedChanged(sender As Object, e As EventArgs) Handles chkselecionapis.CheckedChanged
        If chkselecionapis.Checked = True Then
            txtpis.Enabled = True
            txtpis.Focus()
        Else
            txtpis.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Step 2 reads each listatratada row by fixed subitem index and inserts the punch unless
    ''' listamarcacoes already has the same date, time and code, adding one node per row. Returns
    ''' False on a cancel or an exception.
    ''' </summary>
    Public Function separaregravaritens(origem As Integer, listamarcacoes As List(Of String)) As Boolean

        'Verificar se existem informações para gravar
        Dim contadorlinha As Integer
        Dim IndiceMaiorMarcacao As Integer
        Dim data, hora, codigofunc As String
        Dim funcionariogravacao As Integer
        Dim nsr As String
        Dim Enviarconfirmacao As String

        ' Option 195 is read as text and is converted to Boolean where it is tested, so it must
        ' hold True/False or a number; other text raises an exception, which is caught below.
        Enviarconfirmacao = Configuracoes.Retorna_opcao_padrao("195", FuncoesGerais.App_Path)

        'Carrega Lista de Marcações existentes de determinado período
        IndiceMaiorMarcacao = 0
        CarbonCarregando1.Text = "Aguarde... Importando Marcações (passo 2 de 2)"
        resultados.Nodes.Add("PASSO 2 - GRAVANDO REGISTROS NO SERVIDOR")
        Application.DoEvents()
        Try
            For contadorlinha = 0 To listatratada.Items.Count - 1
                CarbonCarregando1.Text = "Gravando Marcações..." & vbCrLf & Format(contadorlinha + 1, "0#") & " de " & Format(listatratada.Items.Count, "0#")
                FuncoesGerais.DoEvents()
                Dim itemgravado As ListViewItem = listatratada.Items(contadorlinha)
                ' These indices follow the order in which enviarparalistatratardados adds
                ' subitems: 2 is the dd/mm/yyyy date, 3 the hh:mm time and 10 the employee code; 5
                ' is the REP number passed as serialrep, stored here as nsr and written into the
                ' punch note.
                data = itemgravado.SubItems(2).Text
                hora = itemgravado.SubItems(3).Text
                nsr = itemgravado.SubItems(5).Text
                codigofunc = itemgravado.SubItems(10).Text
                'GRAVAR MARCAÇÃO SE FOR UMA MARCAÇÃO
                Dim Classeinseridosdados As New Dadosinseridos
                ' gravacaocancelada is checked before each row; rows already written stay in the
                ' table.
                If gravacaocancelada = True Then
                    CarbonCarregando1.Visible = False
                    Return False
                End If
                ' listamarcacoes is the snapshot loaded before step 1 and is not extended here, so
                ' this check covers only punches that were present before this run.
                If VerificasemacacaoFoiincluidanalistamarcoesgeral(data, hora, codigofunc, listamarcacoes) = False Then
                    ' Each insert reads the current highest index afresh and adds one, so 120
                    ' gives 121; the same index is passed to the e-mail confirmation.
                    IndiceMaiorMarcacao = Classeinseridosdados.RetornaMaiorcodigoCadastradoinseridos(tipobasedados, ConexaoClienteCrypt)
                    IndiceMaiorMarcacao = IndiceMaiorMarcacao + 1
                    'Checar se o registro  Já existe ou incluir
                    funcionariogravacao = Classeinseridosdados.GravarPontoInserido(1, data, hora, IndiceMaiorMarcacao, codigofunc, "ORIGINAL REP -" & nsr, "3", tipobasedados, ConexaoClienteCrypt)
                    ' GravarPontoInserido returns an integer, and 0 is treated as failure and
                    ' shown with trataerrosdadosrep(0).
                    If funcionariogravacao = 0 Then
                        'Erro de Gravação ver o ícone de erro 
                        Dim recnumero1 As New TreeNode(FuncoesPrincipais.Utilitarios.trataerrosdadosrep(funcionariogravacao) & " - Linha " & contadorlinha)
                        recnumero1.ImageIndex = 1
                        resultados.Nodes.Add(recnumero1)
                        recnumero1.Collapse()
                    Else
                        Dim recnumero As New TreeNode("Registro de Ponto Concluído com sucesso! - Linha " & contadorlinha)
                        recnumero.ImageIndex = 2
                        resultados.Nodes.Add(recnumero)
                        recnumero.Collapse()
                        ' When the option converts to True, a confirmation mail is sent for each
                        ' newly inserted punch, and only a successful send changes the status
                        ' text.
                        If Enviarconfirmacao Then
                            CarbonCarregando1.Text = "Enviando Confirmação via e-mail..." & vbCr & "Cód.Func: " & codigofunc & vbCr & "Data: " & data & " Hora: " & hora
                            FuncoesGerais.DoEvents()
                            Dim sucessoEnviaremailconfirmacao As Boolean = funcoesEnvioSMTP.Enviaremailconfimacaodeponto(IndiceMaiorMarcacao, codigofunc, False)
                            If sucessoEnviaremailconfirmacao Then
                                FrmTelaPrincipal.StatusServidor.Text = "E-mail de confirmação enviado com sucesso!"
                            End If
                        End If
                    End If
                Else
                    Dim recnumero As New TreeNode("Registro de Ponto Já Incluso! " & "Data:" & data & " Hora: " & hora & "Cód. Func: " & codigofunc & " - Linha " & contadorlinha)
                    recnumero.ImageIndex = 2
                    resultados.Nodes.Add(recnumero)
                    recnumero.Collapse()
                End If
            Next
            Return True
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro separando e gravando marcações AFD! " & Err.Description
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Splits one fixed-column punch line into a new row of sender and returns -1, or returns 2 for
    ''' an unparsable date or 3 for a short marker line without adding a row. Columns used: 1-9, 10
    ''' type, 11-18 date, 19-22 time, 23-34 employee field, 52 nsr, 53-54 and 55.
    ''' </summary>
    Public Function enviarparalistatratardados(ByVal sender As ListView, _
                                               ByVal marcacao As String, _
                                               ByVal codigofuncionario As String, _
                                               ByVal serialrep As String, _
                                               ByVal origem As Integer) As Integer


        Dim tipomarcacao As String
        Dim codtempo As String
        Dim data As String
        Dim hora As String
        Dim codauxiliar As String
        Dim tipoauxiliar As String
        Dim nsr As String
        Dim datacorrigida As String
        Dim horariocorrigido As String
        Dim verificamarcadortrilobit As Boolean = False
        Dim mensagemadicionaltrilobit As String

        Dim Inicioagrupamento As Integer
        Dim Finalalinha As Integer
        Dim tipoauxiliar2 As String

        Inicioagrupamento = 0
        Finalalinha = 0
        ' Only origem 9 looks for a bracketed group; both [ and ] must be present to set the
        ' marker flag, and the position of [ is kept for the extra text below.
        If origem = 9 Then
            Inicioagrupamento = InStr(marcacao, "[")
            Finalalinha = InStr(marcacao, "]")
            If Inicioagrupamento > 0 And Finalalinha > 0 Then
                verificamarcadortrilobit = True
            End If
        End If

        mensagemadicionaltrilobit = ""
        tipomarcacao = Mid(marcacao, 1, 9)
        codtempo = Mid(marcacao, 10, 1)
        data = Mid(marcacao, 11, 8)
        hora = Mid(marcacao, 19, 4)
        codauxiliar = Mid(marcacao, 23, 12)
        'os tres números finais indicam o tipo de leitor, online qr code, biometria
        tipoauxiliar = serialrep
        nsr = Mid(marcacao, 52, 1)
        tipoauxiliar2 = Mid(marcacao, 53, 2)
        Dim empresawin As String
        empresawin = Mid(marcacao, 55, 1)
        ' A missing REP number becomes 17 zeros, the same default that gravardados uses.
        If tipoauxiliar = "" Then
            'Cadastro sem codigo do REP no banco de dados
            tipoauxiliar = "00000000000000000"
        End If
        ' Extra text is collected only when column 52 is D, column 55 is I, or the bracket marker
        ' was found; otherwise it stays empty.
        If nsr = "D" Or empresawin = "I" Or verificamarcadortrilobit = True Then
            If verificamarcadortrilobit = False Then
                'Para a rotina original (Trilobit) verifica se o comprimento é mínimo
                If marcacao.Length <= 55 Then
                    Return 3 '3 = Marcador Inválido
                End If
                ' Takes Len - 100 characters from column 55, floored at zero: a 160-character line
                ' gives columns 55 to 114, and a line of 100 characters or fewer gives empty text.
                mensagemadicionaltrilobit = Mid(marcacao, 55, Math.Max(0, Len(marcacao) - 100))
            Else
                ' Takes from the [ to the end of the line: with [ at column 40 in a 60-character
                ' line, that is 21 characters, columns 40 to 60.
                mensagemadicionaltrilobit = Mid(marcacao, Inicioagrupamento, marcacao.Length - Inicioagrupamento + 1)
            End If
        End If
        ' Digits in ddmmyyyy order become dd/mm/yyyy; IsDate parses with the current culture, so
        ' whether a value is accepted depends on that culture's date order.
        datacorrigida = Mid(data, 1, 2) & "/" & Mid(data, 3, 2) & "/" & Mid(data, 5, 4)
        If Not IsDate(datacorrigida) Then
            Return 2 '2 = Data inválida
        End If
        Dim Item As ListViewItem
        ' The time is only reshaped from hhmm to hh:mm and is not validated.
        horariocorrigido = Mid(hora, 1, 2) & ":" & Mid(hora, 3, 2)
        ' The order of the subitems fixes the indices that separaregravaritens reads; adding or
        ' moving one shifts them.
        Item = New ListViewItem
        Item.Text = tipomarcacao
        Item.SubItems.Add(codtempo)
        Item.SubItems.Add(datacorrigida)
        Item.SubItems.Add(horariocorrigido)
        Item.SubItems.Add(codauxiliar)
        Item.SubItems.Add(tipoauxiliar)
        Item.SubItems.Add(nsr)
        Item.SubItems.Add(tipoauxiliar2)
        Item.SubItems.Add(empresawin)
        Item.SubItems.Add(mensagemadicionaltrilobit)
        Item.SubItems.Add(codigofuncionario)
        sender.Items.Add(Item)
        ' -1 signals success because callers treat only positive values as error codes.
        Return -1
    End Function
End Class
