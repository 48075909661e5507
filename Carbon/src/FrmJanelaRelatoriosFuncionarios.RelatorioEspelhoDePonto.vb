' Builds the conventional time-sheet report for the employees checked in the list, after a
' permission check and date validation. It stores the current form options through Configuracoes,
' reads further defaults from it, and packs everything into an OpcoesRelatorioObj for
' Relatorios.GerarRelatorioConvencionaldePonto. That call returns a flat list whose first item is
' either a ten-character status marker or the start of the employee entries. Each entry is a code,
' a name and an HTML page. Those entries are then printed, saved as PDF, opened in the browser or
' printed through a WebBrowser. The WebBrowser path relies on the shared flags
' impressoraselecionada and Completed, which PrintDocument and Wait read and set.
Imports zalratec.Relatorios
Partial Public Class FrmJanelaRelatoriosFuncionarios
    Inherits System.Windows.Forms.Form

    Private Sub GerandoRelatorioConvencional(ByVal salvaempdf As Boolean, ByVal imprimediretamente As Boolean, ByVal visualizanavegador As Boolean, ByVal selecionaimpressora As Boolean)
        epErro.Clear()

        ' Checks permission 40 first. On denial it hides the loading overlay and returns before
        ' any option is stored or any control is disabled.
        If verificaseusuariotempermissao(40) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            CarbonCarregando1.Visible = False
            Exit Sub
        End If

        ' The date text is day/month/year, with the month taken from the combo index plus one and
        ' padded to two digits. For example, day "7" with month index 2 gives "7/03/" followed by
        ' the year text. The checks run in order: start date, end date, then start after end. Each
        ' failure marks the matching year combo and stops.
        Dim datainicio As String = combodia0.Text & "/" & Format(combomes0.SelectedIndex + 1, "0#") & "/" & comboano0.Text.Trim
        Dim datafim As String = combodia1.Text & "/" & Format(combomes1.SelectedIndex + 1, "0#") & "/" & comboano1.Text.Trim
        If IsDate(datainicio) = False Then
            epErro.SetError(comboano0, "Data de Início Inválida!")
            CarbonCarregando1.Visible = False
            combodia0.Focus()
            Exit Sub
        ElseIf IsDate(datafim) = False Then
            epErro.SetError(comboano1, "Data Final Inválida!")
            combodia1.Focus()
            CarbonCarregando1.Visible = False
            Exit Sub
        ElseIf Convert.ToDateTime(datainicio) > Convert.ToDateTime(datafim) Then
            epErro.SetError(comboano0, "Data de Início MAIOR que a data final!")
            combodia0.Focus()
            CarbonCarregando1.Visible = False
            Exit Sub
        End If


        ' Writes each current checkbox and combo state to its option key before generating, so the
        ' stored values reflect this run's choices.
        Configuracoes.Gravar_opcao_padrao("8011", chkexibech.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8012", chksomadiaria.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8013", chkresumosomahoras.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8014", chkapresentacao.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8015", chktolerancia.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8016", chkdescontafalta.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8017", chkdiferenciahe.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8022", Chkbancodehoras.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8023", ChkfolgasXferiados.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8025", ChkcontroleHEeDevedora.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8026", ChkAdicionalNoturno.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8027", Chkmodoresumidobanco.Checked, App_Path)
        Configuracoes.Gravar_opcao_padrao("8028", ChkSinalizarAtraso.Checked, App_Path)


        Configuracoes.Gravar_opcaoint_padrao("8027", ComboTamanhofonte.SelectedIndex, App_Path)

        Configuracoes.Gravar_opcaoint_padrao("8028", combodia0.SelectedIndex, App_Path)

        Configuracoes.Gravar_opcaoint_padrao("8029", combomes0.SelectedIndex, App_Path)


        Configuracoes.Gravar_opcaoint_padrao("8030", comboano0.SelectedIndex, App_Path)
        Configuracoes.Gravar_opcaoint_padrao("8031", combodia1.SelectedIndex, App_Path)
        Configuracoes.Gravar_opcaoint_padrao("8032", combomes1.SelectedIndex, App_Path)
        Configuracoes.Gravar_opcaoint_padrao("8033", comboano1.SelectedIndex, App_Path)

        fimnoturno = classeconfiguracoes.Retorna_opcaotexto_padrao("64", App_Path)
        inicionoturno = classeconfiguracoes.Retorna_opcaotexto_padrao("63", App_Path)

        ' The stored night start and end are taken as HH:mm, so ":00" is appended and one second
        ' is subtracted. For example, "22:00" becomes "22:00:00" and then "21:59:59", and "05:00"
        ' ends as "04:59:59". Those same values are the fallbacks when the setting does not parse
        ' as a time.
        inicionoturno = inicionoturno & ":00"
        If IsDate(inicionoturno) = False Then
            inicionoturno = "21:59:59"
        Else
            inicionoturno = Format(CDate(inicionoturno).AddSeconds(-1), "HH:mm:ss")

        End If

        fimnoturno = fimnoturno & ":00"
        If IsDate(fimnoturno) = False Then
            fimnoturno = "04:59:59"
        Else
            fimnoturno = Format(CDate(fimnoturno).AddSeconds(-1), "HH:mm:ss")

        End If


        Dim caminho As String = ""

        ' A folder is asked for only when saving to PDF. If the dialog is cancelled, caminho stays
        ' empty and is later replaced by App_Path.
        If salvaempdf = True Then
            Dim fDialog As New System.Windows.Forms.FolderBrowserDialog
            fDialog.Description = "Selecione uma pasta para salvar o(s) relatório(s)"
            fDialog.RootFolder = Environment.SpecialFolder.MyComputer
            fDialog.ShowNewFolderButton = True
            If fDialog.ShowDialog() = DialogResult.OK Then
                caminho = fDialog.SelectedPath
            End If
        End If


        ' Disables the main frame for the whole run. It is re-enabled after the Select on every
        ' outcome.
        frameprincipal.Enabled = False

        'passar por todos itens selecionados na lista

        Dim atribuifolgaferiado As Boolean
        atribuifolgaferiado = Configuracoes.Retorna_opcao_padrao("42", App_Path)
        Dim tempotolerancia As Integer = Configuracoes.Retorna_opcaoint_padrao("24", App_Path)
        Dim verificatolerancia As Boolean = chktolerancia.Checked


        Configuracoes.Retorna_opcao_padrao("103", App_Path)

        Dim descontadiasfalta As Boolean = chkdescontafalta.Checked
        Dim separafolgaeferiado As Boolean = ChkfolgasXferiados.Checked
        Dim percentualfolga As String = Configuracoes.Retorna_opcaotexto_padrao("121", App_Path)

        Dim incluicargo As Boolean = Configuracoes.Retorna_opcao_padrao("183", App_Path)
        Dim incluisetor As Boolean = Configuracoes.Retorna_opcao_padrao("8024", App_Path)

        Dim modohorasextras50100 As Boolean = Configuracoes.Retorna_opcao_padrao("8024", App_Path)
        Dim modobancoresumido As Boolean = Configuracoes.Retorna_opcao_padrao("8027", App_Path)

        Dim opcaoch As Boolean = chkexibech.Checked
        Dim exibesomadiaria As Boolean = chksomadiaria.Checked
        Dim exiberesumo As Boolean = chkresumosomahoras.Checked
        Dim adicionalnoturno As Boolean = ChkAdicionalNoturno.Checked
        Dim imprimelogo As Boolean = Configuracoes.Retorna_opcao_padrao("10", App_Path)
        Dim incluicontadorpagina As Boolean = Configuracoes.Retorna_opcao_padrao("09", App_Path)
        Dim descontadiafaltabanco As Boolean = Configuracoes.Retorna_opcao_padrao("99", App_Path)

        Dim tamanhofonte As Integer = ComboTamanhofonte.SelectedIndex

        Dim tempotoleranciabancodehoras As String = Configuracoes.Retorna_opcaotexto_padrao("03", App_Path)
        ' A missing or non-numeric bank-of-hours tolerance becomes 0, so the Int conversion
        ' further down does not fail.
        If tempotoleranciabancodehoras = "" Or IsNumeric(tempotoleranciabancodehoras) = False Then
            tempotoleranciabancodehoras = 0
        End If
        Dim percentualsintetico As String = Configuracoes.Retorna_opcaotexto_padrao("57", App_Path)
        Dim temposintetico As String = Configuracoes.Retorna_opcaotexto_padrao("58", App_Path)
        Dim tiposintetico As String = Configuracoes.Retorna_opcaoint_padrao("11", App_Path)

        Dim sinalizaatraso As Boolean = ChkSinalizarAtraso.Checked
        Dim tempoatraso01 As String = Configuracoes.Retorna_opcaotexto_padrao("97", App_Path)
        Dim tempoatraso02 As String = Configuracoes.Retorna_opcaotexto_padrao("133", App_Path)
        ' Both delay thresholds fall back to 10 when the stored text is empty or not numeric.
        If tempoatraso01 = "" Or IsNumeric(tempoatraso01) = False Then
            tempoatraso01 = 10
        End If
        If tempoatraso02 = "" Or IsNumeric(tempoatraso02) = False Then
            tempoatraso02 = 10
        End If
        Dim listafuncionariosrelatorio As List(Of String) = New List(Of String)


        ' Loads the data for all employees once. Each checked employee's entries are then picked
        ' out of this list instead of querying per employee.
        listafuncionariosrelatorio = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)


        Dim listafinalfuncionarios As List(Of String) = New List(Of String)

        ' Walks the list view in display order and appends, for every checked row, the entries
        ' Retornadadosfuncionarionalista returns for that code. Unchecked rows contribute nothing.
        For x = 0 To listafuncionarios.Items.Count - 1
            If listafuncionarios.Items.Item(x).Checked = True Then
                Dim codigofunc As String = listafuncionarios.Items.Item(x).Text
                Dim categoria As String = listafuncionarios.Items.Item(x).SubItems.Item(1).Text


                Dim listaadd As List(Of String) = New List(Of String)

                listaadd = Relatorios.Retornadadosfuncionarionalista(codigofunc, listafuncionariosrelatorio)
                For m = 0 To listaadd.Count - 1
                    listafinalfuncionarios.Add(listaadd.Item(m))
                Next


            End If
        Next
        ' SelectedIndex is -1 when no font size is chosen, so it is clamped to the first size.
        If tamanhofonte < 0 Then tamanhofonte = 0
        ' The HTML file name joins the start and end day, month number and year. Month.ToString is
        ' at most two digits, so Mid keeps it whole. For example, day 5 of month 3 contributes
        ' "53".
        Dim nomearquivohtml As String = App_Path() & "relatorioconvencional" & CDate(datainicio).Day & Mid(CDate(datainicio).Month.ToString, 1, 3) & CDate(datainicio).Year & "_" & CDate(datafim).Day & Mid(CDate(datafim).Month.ToString, 1, 3) & CDate(datafim).Year & ".html"

        IniciaCarbonCarregando(CarbonCarregando1, "Gerando Relatórios..." & vbCr & "Aguarde...", Me.Height, Me.Width)

        ' Clears the cancel flag before generating, so a cancellation left over from an earlier
        ' run does not stop this one.
        FrmTelaPrincipal.StatusServidor.Text = "Pressione ESC se deseja CANCELAR a emissão do relatório"
        Relatorios.cancelaemissaorelatorio = False

        ' Lets the loading overlay and status text paint before the long generation call blocks
        ' the UI thread.
        DoEvents()
        Dim listarelatorios As List(Of String) = New List(Of String)
        ' Every option gathered above travels to the report library in this single object.
        Dim classeopcao As New OpcoesRelatorioObj
        classeopcao.tipobasedados = Str(tipobasedados)
        classeopcao.ConexaoClienteCrypt = ConexaoClienteCrypt
        classeopcao.datainicio = CDate(datainicio)
        classeopcao.datafim = CDate(datafim)
        classeopcao.inicionoturno = inicionoturno
        classeopcao.fimnoturno = fimnoturno
        classeopcao.caminhopastapdf = caminho
        classeopcao.caminhohtml = nomearquivohtml
        classeopcao.listafuncionarios = listafinalfuncionarios
        classeopcao.imprimelogo = imprimelogo
        classeopcao.bancodehoras = Chkbancodehoras.Checked
        classeopcao.apresentacao = chkapresentacao.Checked
        classeopcao.incluisetor = incluisetor
        classeopcao.incluicargo = incluicargo
        classeopcao.opcaoch = opcaoch
        classeopcao.exibesomadiaria = exibesomadiaria
        classeopcao.atribuifolgaferiado = atribuifolgaferiado
        classeopcao.verificatolerancia = verificatolerancia
        classeopcao.tempotolerancia = tempotolerancia
        classeopcao.exiberesumo = exiberesumo
        classeopcao.controleHEeDevedora = ChkcontroleHEeDevedora.Checked
        classeopcao.descontadiasfalta = descontadiasfalta
        classeopcao.diferenciahe = chkdiferenciahe.Checked
        classeopcao.separafolgaeferiado = separafolgaeferiado
        ' The overtime percentages come from the text of labels on this form rather than from
        ' stored options.
        classeopcao.percentualextra50 = lblpercentualextra50.Text
        classeopcao.percentualextra100 = lblpercentualextra100.Text
        classeopcao.percentualfolga = percentualfolga
        classeopcao.adicionalnoturno = adicionalnoturno
        classeopcao.contadorpagina = incluicontadorpagina
        classeopcao.nomeaplicativo = nomeaplicativo
        classeopcao.versaoplataforma = FrmSobre.lblversao.Text
        classeopcao.descontadiafaltabanco = descontadiafaltabanco
        classeopcao.tamanhofonte = tamanhofonte
        classeopcao.modobancoresumido = modobancoresumido
        classeopcao.toleranciabancodehoras = Int(tempotoleranciabancodehoras)
        classeopcao.tiposintetico = tiposintetico
        classeopcao.temposintetico = temposintetico
        classeopcao.percentualsintetico = percentualsintetico
        classeopcao.sinalizaatrasos = sinalizaatraso
        classeopcao.tempoatraso01 = tempoatraso01
        classeopcao.tempoatraso02 = tempoatraso02
        ' The result is a flat list: either a status marker in item 0, or repeated groups of code,
        ' name and HTML.
        listarelatorios = Relatorios.GerarRelatorioConvencionaldePonto(classeopcao)

        ' Only the first ten characters are compared. Each marker below is exactly ten characters
        ' long, and any other value is treated as report data.
        Select Case Mid(listarelatorios.Item(0), 1, 10)

            ' The "NAOSELECIO" marker gets an error on the employee list plus a status message,
            ' and focus moves back to the list.
            Case "NAOSELECIO"
                epErro.SetError(listafuncionarios, "Selecione ao menos 1 funcionário na lista!")

                FrmTelaPrincipal.StatusServidor.Text = "Selecione um funcionário na Lista!"
                frameprincipal.Enabled = True
                CarbonCarregando1.Visible = False
                listafuncionarios.Focus()

            Case "ERRODADOSF"
                ' The whole first item is shown after the message, so any detail the library
                ' appends to the marker reaches the status bar.
                FrmTelaPrincipal.StatusServidor.Text = "Não foi possível carregar os dados do Funcionário: " & listarelatorios.Item(0)
                Exit Select
            Case "CANCELADA!"
                frameprincipal.Enabled = True

                FrmTelaPrincipal.StatusServidor.Text = "Emissão de Relatório CANCELADA com Sucesso!"
            Case Else
                If imprimediretamente = True Then
                    Try
                        Dim arquivostemporarios() As String = New String() {}
                        ' Deletes leftover printtmp files from App_Path before printing. A file
                        ' that cannot be deleted is skipped so the rest are still removed.
                        arquivostemporarios = IO.Directory.GetFiles(App_Path, "printtmp*.*")
                        For i = 0 To arquivostemporarios.Length - 1
                            Try

                                IO.File.Delete(arquivostemporarios(i))
                            Catch ex As Exception

                            End Try


                        Next
                    Catch ex As IO.IOException
                        MsgBox(ex.Message)
                    End Try

                    ' Step 2 + 1 is 3, one group per employee: code at contador, name at +1, HTML
                    ' at +2. For example, six items give contador 0 and 3.
                    For contador = 0 To listarelatorios.Count - 1 Step 2 + 1
                        Dim codigofuncionario As String = listarelatorios.Item(contador)
                        Dim nomefuncionario As String = listarelatorios.Item(contador + 1)

                        CarbonCarregando1.Text = "Imprimindo Relatório(s)..." & vbCr & "Funcionário: " & codigofuncionario & vbCr & nomefuncionario
                        Dim arquivohtml As String = listarelatorios.Item(contador + 2)
                        ' The temporary print file name carries a timestamp down to the second.
                        Dim arquivohtmlimpressao As String = "printtmp" & Format(Now, "ddMMyyyyHHmmss") & ".html"

                        ' Accents are removed only from the copy written for printing. The PDF and
                        ' browser outputs use the HTML as returned.
                        arquivohtml = Relatorios.RemoveAccents(arquivohtml)

                        IO.File.WriteAllText(App_Path() & arquivohtmlimpressao, arquivohtml)


                        Dim textodoTitulo, textodoRoda As String
                        textodoTitulo = ""


                        Dim arquivoshtml As New List(Of String)
                        arquivoshtml.Add(arquivohtmlimpressao)
                        ' Prints the single temporary file with an empty title.
                        PrintHtmlPages(textodoTitulo, arquivoshtml)
                        FrmTelaPrincipal.StatusServidor.Text = "Arquivo Impresso com Sucesso!"

                    Next

                End If

                If salvaempdf = True Then
                    For contador = 0 To listarelatorios.Count - 1 Step 2 + 1
                        Dim codigofuncionario As String = listarelatorios.Item(contador)
                        Dim nomefuncionario As String = listarelatorios.Item(contador + 1)

                        CarbonCarregando1.Text = "Salvando em PDF..." & vbCr & "Funcionário: " & codigofuncionario & vbCr & nomefuncionario

                        DoEvents()
                        Dim html As String = listarelatorios.Item(contador + 2)

                        If caminho = "" Then
                            caminho = App_Path()
                        End If

                        ' The same HTML file name is overwritten for every employee and used as
                        ' input for the PDF conversion. It is deleted only when Imprimeboletotela
                        ' returns True.
                        IO.File.WriteAllText(nomearquivohtml, html)
                        ' The PDF name is the employee name with spaces turned into underscores,
                        ' then the code, the start date as ddMMyyyy and the end date as ddMMyyyy.
                        Dim NomedoArquivo As String = caminho & "\" & nomefuncionario.Replace(" ", "_") & codigofuncionario & Format(CDate(datainicio), "ddMMyyyy") & Format(CDate(datafim), "ddMMyyyy") & ".pdf"
                        If Imprimeboletotela(html, nomearquivohtml, NomedoArquivo) = True Then
                            Kill(nomearquivohtml)
                        End If
                    Next
                    ' Opens the output folder once all PDFs are written.
                    Process.Start(caminho)
                    FrmTelaPrincipal.StatusServidor.Text = "PDF(s) Criados com Sucesso!"
                End If
                If visualizanavegador = True Then
                    Dim html As String = ""
                    CarbonCarregando1.Text = "Abrindo no navegador..."
                    ' Concatenates every employee's HTML into one page, written to the shared HTML
                    ' file and opened with its default handler.
                    For contador = 0 To listarelatorios.Count - 1 Step 2 + 1
                        html = html & listarelatorios(contador + 2)
                    Next
                    IO.File.WriteAllText(nomearquivohtml, html)
                    Process.Start(nomearquivohtml)

                    FrmTelaPrincipal.StatusServidor.Text = "Relatório(s) Emitido(s) com Sucesso!"
                End If
                If selecionaimpressora = True Then
                    ' The first report's HTML is loaded directly. Because impressoraselecionada is
                    ' still False, PrintDocument shows the print dialog for it. The message box
                    ' holds the flow until the user confirms, and only then is the flag set so
                    ' later loads print without a dialog.
                    WebBrowser = New WebBrowser()
                    AddHandler WebBrowser.DocumentCompleted, AddressOf PrintDocument

                    WebBrowser.DocumentText = listarelatorios(2)
                    MsgBox("Pressione OK após selecionar a impressora!", MsgBoxStyle.OkOnly, nomeaplicativo)
                    impressoraselecionada = True

                    ' Continues with the groups after the first, which was loaded above. Each page
                    ' is written to a temporary file and navigated to.
                    For contador = 3 To listarelatorios.Count - 1 Step 2 + 1
                        Dim codigofuncionario As String = listarelatorios.Item(contador)
                        Dim nomefuncionario As String = listarelatorios.Item(contador + 1)

                        CarbonCarregando1.Text = "Imprimindo Relatório(s)..." & vbCr & "Funcionário: " & codigofuncionario & vbCr & nomefuncionario
                        Dim arquivohtml As String = listarelatorios.Item(contador + 2)
                        Dim arquivohtmlimpressao As String = "printtmp" & Format(Now, "ddMMyyyyHHmmss") & ".html"

                        arquivohtml = Relatorios.RemoveAccents(arquivohtml)

                        IO.File.WriteAllText(App_Path() & arquivohtmlimpressao, arquivohtml)

                        Dim WebBrowserArquivo As String = App_Path() & arquivohtmlimpressao
                        Dim TimeBtwPages As Integer = 1
                        Console.WriteLine("Imprimindo " & WebBrowserArquivo & "...")
                        WebBrowser.Url = New Uri(WebBrowserArquivo)
                        Console.WriteLine("Aguardando Carregar Página...")
                        ' Waits up to 120 seconds, pumping messages, until PrintDocument sets
                        ' Completed. The flag is then reset so the next page waits again, and a
                        ' further one-second pause separates pages.
                        Wait(120)
                        Completed = False
                        Console.WriteLine("Aguardando Impressão...")
                        Wait(TimeBtwPages)

                        FrmTelaPrincipal.StatusServidor.Text = "Arquivo Impresso com Sucesso!"

                    Next
                    WebBrowser.Dispose()
                End If
        End Select


        ' Resets the printer-selected flag so the next run's first WebBrowser document shows the
        ' print dialog again.
        impressoraselecionada = False
        CarbonCarregando1.Visible = False

        frameprincipal.Enabled = True
    End Sub
    ''' <summary>
    ''' Acts only once the browser reports the document as complete. Before a printer has been
    ''' chosen it opens the print dialog. Afterwards it prints straight away and sets Completed to
    ''' release Wait.
    ''' </summary>
    Private Sub PrintDocument(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        If impressoraselecionada = False And WebBrowser.ReadyState.Equals(WebBrowserReadyState.Complete) Then
            WebBrowser.ShowPrintDialog()
        End If
        If impressoraselecionada = True And WebBrowser.ReadyState.Equals(WebBrowserReadyState.Complete) Then
            WebBrowser.Print()
            Completed = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the browser's print dialog for the document currently loaded.
    ''' </summary>
    Private Sub SelecionaImpressora(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventHandler)
        WebBrowser.ShowPrintDialog()

    End Sub
    ''' <summary>
    ''' Interval is in seconds and is converted to milliseconds. The loop keeps the UI responsive
    ''' with DoEvents and ends early as soon as Completed becomes True, so a page that prints
    ''' quickly does not wait the full time.
    ''' </summary>
    Private Sub Wait(ByVal Interval As Integer)

        Interval = Interval * 1000
        With New Stopwatch
            .Start()
            Do While .ElapsedMilliseconds < Interval
                Application.DoEvents()
                If Completed = True Then
                    Exit Do
                End If
            Loop
            .Stop()
        End With
    End Sub
    ''' <summary>
    ''' Scans the list in records of eleven items (Step 10 + 1). Item +2 is compared to the employee
    ''' code, +7 and +8 give the inclusive start and end dates, and +5 must equal "6". Dates are
    ''' compared on the day only, so times are ignored. It returns True on the first matching record
    ''' and False when none match or the list is empty.
    ''' </summary>
    Private Function verificaseapresentacaoebancodehoras(ByVal codigofuncionario As String, ByVal dataatual As Date, ByVal listaapresentacoes As List(Of String)) As Boolean
        For contador = 0 To listaapresentacoes.Count - 1 Step 10 + 1
            Dim apresentacaoinicio As String = listaapresentacoes.Item(contador + 7)
            Dim apresentacaofim As String = listaapresentacoes.Item(contador + 8)


            If codigofuncionario = listaapresentacoes.Item(contador + 2) Then
                If dataatual.Date >= CDate(apresentacaoinicio).Date And dataatual.Date <= CDate(apresentacaofim).Date Then

                    If listaapresentacoes.Item(contador + 5) = "6" Then

                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function


End Class
