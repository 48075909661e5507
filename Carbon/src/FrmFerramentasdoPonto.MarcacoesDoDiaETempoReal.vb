' Provides the time-clock adjustment form's handlers for picking an employee and a calendar day,
' loading that day's punches, and building a live attendance grid for all employees. Choosing an
' employee fills the schedule list, pre-assigned times and day codes, then loads the day's
' punches. The punch loader reads the per-day code array `dadosdias`, the schedule list
' `listaCHCompleta` and the form's labels, so those must be filled before it runs. Data from the
' lookup classes arrives as flat string lists holding fixed-size records, which the loops walk by
' advancing their counters by the record size.
Imports Pabo.Calendar
Partial Public Class FrmFerramentasdoPonto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the selected day's punches without a popup and tints the list by parity: an odd
    ''' count such as 3 turns it light yellow, an even count such as 4 turns it light green, and an
    ''' empty list turns it white. The delete and resend buttons are disabled first, so every reload
    ''' starts with them off.
    ''' </summary>
    Public Sub carregamarcacoesvalidasegeral(exibedesconsideradas As Boolean)
        cmdexcluiselecionado.Enabled = False
        cmdreenviaconfirmacao.Enabled = False
        carregamarcacoesdodia(lbldata.Text, txtcodfuncionario.Text, True, exibedesconsideradas)
        listamarcacoes.Visible = True
        If listamarcacoes.Items.Count > 0 Then
            If listamarcacoes.Items.Count Mod 2 <> 0 Then
                listamarcacoes.BackColor = Color.LightYellow
            Else
                listamarcacoes.BackColor = Color.LightGreen
            End If
        Else
            listamarcacoes.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Shows the day's schedule panel, then fills `listamarcacoes` with the valid punches, optional
    ''' pre-assigned entries and, on request, discarded punches. Each row's Text is the time with
    ''' its colons removed, followed by the time, type description, type code, and two more record
    ''' fields.
    ''' </summary>
    Public Sub carregamarcacoesdodia(datamarcada As Date, codigofuncionario As String, mensagem As Boolean, exibedesconsideradas As Boolean)
        Dim stringat As String = Format(datamarcada, "dd/MM/yyyy")
        ' The day-of-month index picks the schedule code; "XXXX" is what the month-change and
        ' employee-change handlers reset it to, and "XXXX", "0000" or empty hide the schedule
        ' panel.
        Dim CodigoCarga As String = dadosdias(datamarcada.Day)
        If CodigoCarga <> "" And CodigoCarga <> "XXXX" And CodigoCarga <> "0000" Then
            lblchdadata.Text = CodigoCarga
            ' The schedule record gives an HTML color at index 2 and the first and second entry
            ' and exit times at indexes 3 to 6.
            Dim DadosCarga As List(Of String) = FuncoesGerais.Relatorios.Retornadadoshorariosnalista(CodigoCarga, listaCHCompleta)
            If DadosCarga.Count > 0 Then
                Dim Cor As Color
                Cor = ColorTranslator.FromHtml(DadosCarga(2))
                piccor.BackColor = Cor
                lblentrada01.Text = DadosCarga(3)
                lblsaida01.Text = DadosCarga(4)
                lblentrada02.Text = DadosCarga(5)
                lblsaida02.Text = DadosCarga(6)
                ' When the second entry is blank once colons are removed, both second-shift labels
                ' are cleared, so the panel shows a single shift.
                If lblentrada02.Text.Replace(":", "").Trim = "" Then
                    lblentrada02.Text = ""
                    lblsaida02.Text = ""
                End If
                Framechdodia.Visible = True
            Else
                FrmTelaPrincipal.StatusServidor.Text = "CH NÃO ENCONTRADO:" & CodigoCarga
                Framechdodia.Visible = False
            End If
        Else
            Framechdodia.Visible = False
        End If
        listamarcacoes.Items.Clear()
        listamarcacoes.Visible = True
        framemarcacoesvalidas.Visible = False
        epErro.Clear()
        Dim codigofuncionarioescolhido As String
        ' The check reads the textbox rather than the parameter, and the error only blocks loading
        ' when `mensagem` is True.
        codigofuncionarioescolhido = classebuscafuncionarios.verificasecodigofuncionariosexiste(txtcodfuncionario.Text, tipobasedados, ConexaoClienteCrypt)
        If mensagem = True And Not IsNumeric(codigofuncionarioescolhido) Then
            epErro.SetError(txtcodfuncionario, "Selecione Funcionário Válido!")
            txtcodfuncionario.Focus()
            Exit Sub
        End If
        ' The date check uses the label, not the `datamarcada` parameter.
        If IsDate(lbldata.Text) = False Then
            epErro.SetError(calendario, "Selecione uma Data Válida no Calendário")
            Exit Sub
        End If
        ' The schedule has a second entry when its time is neither empty nor just ":" after
        ' stripping colons; for example "13:00" gives False and ":" leaves True. This flag gates
        ' the pre-assigned insertion below.
        Dim entrada2ch As String = FuncoesGerais.Relatorios.Retornaentrada2chnalistach(CodigoCarga, listaCHCompleta)
        Dim diasementrada2 As Boolean = True
        If entrada2ch <> "" And entrada2ch <> ":" And entrada2ch.Replace(":", "").Trim <> "" Then
            diasementrada2 = False
        End If
        framemarcacoesvalidas.Visible = True
        Dim listainseridosData As New List(Of String)
        listainseridosData = classebuscainseridos.Retornalistainseridosnadataporfuncionario(codigofuncionario, datamarcada, tipobasedados, ConexaoClienteCrypt)

        Dim listadesconsideradosdata As New List(Of String)
        listadesconsideradosdata = classebuscadesconsiderados.Retornalistadesconsideradosnadatafuncionario(codigofuncionario, datamarcada, tipobasedados, ConexaoClienteCrypt)
        listamarcacoes.Items.Clear()
        Dim quantidadedemarcacoes As Integer = 0
        If listainseridosData.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Não há marcações nesta data: " & datamarcada
            Exit Sub
        End If
        ' A list with three or fewer items is treated as an error reply, and items 1 and 0 are
        ' joined into the status text.
        If listainseridosData.Count <= 3 Then
            'ocorreu um erro ao carregar as marcacoes deste funcionario nesta data. Mensagem de erro
            FrmTelaPrincipal.StatusServidor.Text = listainseridosData(1) & listainseridosData(0)
            Exit Sub
        End If
        ' Each punch record takes six slots: the counter gains 5 here and 1 from Next. Slot 0
        ' fills column m4, slot 2 is the time, slot 4 fills m5, and slot 5 is the type code.
        For cont = 0 To listainseridosData.Count - 1
            Dim identificadordafilial As String = listainseridosData(cont + 3)
            Dim Hora As String = listainseridosData(cont + 2)
            ' A punch whose time appears in the discarded list is skipped, and it does not add to
            ' the count.
            If FuncoesGerais.Relatorios.verificaseexitehoradesconsideradanalista(listadesconsideradosdata, Hora) Then
                'a marcacao foi desconsiderada. Não precisa ser considerada para exibicao.
            Else
                ' This runs only when the pre-assigned panel is visible, exactly one punch has
                ' been shown so far, at least two records (12 slots) came back, and the schedule
                ' has a second entry. It then puts the two pre-assigned times, with type 6,
                ' between the first and second real punches. The count jumps from 1 to 4 after the
                ' next punch, so it cannot fire again.
                If FramePreassinalado.Visible = True And quantidadedemarcacoes = 1 And listainseridosData.Count >= 12 And diasementrada2 = False Then
                    'inseri a Entrada01 e Saida01 do preassinalado com identificadordafilial 6 (codigo sem registro que completa marcacoes parciais.)
                    Dim hora06 As String = Replace(Lblhorariopre0.Text, ":", "")
                    ' The String holding 6 is converted with CInt when the type description is
                    ' looked up.
                    Dim identificadordafilaloculto As String = 6
                    Dim itm As ListViewItem
                    itm = New ListViewItem
                    itm.Text = hora06
                    itm.SubItems.Add(Lblhorariopre0.Text)
                    itm.SubItems.Add(FuncoesGerais.Relatorios.Retornatipomarcacaodescrito(CInt(identificadordafilaloculto))) 'm2
                    itm.SubItems.Add(identificadordafilaloculto) 'm3
                    itm.SubItems.Add(Lblcodpreassinalado.Text) 'm4
                    itm.SubItems.Add(lbldescricao.Text) 'm5
                    listamarcacoes.Items.Add(itm)
                    quantidadedemarcacoes += 1

                    itm = New ListViewItem
                    hora06 = Replace(Lblhorariopre1.Text, ":", "")
                    itm.Text = hora06
                    itm.SubItems.Add(Lblhorariopre1.Text)
                    itm.SubItems.Add(FuncoesGerais.Relatorios.Retornatipomarcacaodescrito(CInt(identificadordafilaloculto))) 'm2
                    itm.SubItems.Add(identificadordafilaloculto) 'm3
                    itm.SubItems.Add(Lblcodpreassinalado.Text) 'm4
                    itm.SubItems.Add(lbldescricao.Text) 'm5
                    listamarcacoes.Items.Add(itm)
                    quantidadedemarcacoes += 1
                End If
                ' Every non-discarded punch is added here, after any pre-assigned rows from the
                ' same pass.
                Dim itm2 As ListViewItem
                itm2 = New ListViewItem
                Dim horadosleitores As String = Replace(Hora, ":", "")
                Dim identificadordaFilal As String = listainseridosData(cont + 5)
                itm2.Text = horadosleitores
                itm2.SubItems.Add(Hora)
                itm2.SubItems.Add(FuncoesGerais.Relatorios.Retornatipomarcacaodescrito(CInt(identificadordaFilal))) 'm2
                itm2.SubItems.Add(identificadordaFilal) 'm3
                itm2.SubItems.Add(listainseridosData(cont)) 'm4
                itm2.SubItems.Add(listainseridosData(cont + 4)) 'm5
                listamarcacoes.Items.Add(itm2)
                quantidadedemarcacoes += 1
            End If
            cont += 5
        Next
        ' Discarded records take seven slots each (6 here plus 1 from Next). Slot 3 is the time,
        ' slot 0 fills m4, slot 5 fills m5, and slot 6 is the type code.
        If exibedesconsideradas = True Then
            For cont = 0 To listadesconsideradosdata.Count - 1
                Dim identificadordafilal As String = listadesconsideradosdata(cont + 4)
                Dim Hora As String = listadesconsideradosdata(cont + 3)
                Dim itm2 As ListViewItem
                itm2 = New ListViewItem
                Dim horadosleitores As String = Replace(Hora, ":", "")
                Dim identificadordaFilalDesconsiderada As String = listadesconsideradosdata(cont + 6)
                itm2.Text = horadosleitores
                itm2.SubItems.Add(Hora)
                ' A non-numeric type code is shown as it is instead of being passed to CInt, so
                ' text values cannot throw here.
                If IsNumeric(identificadordaFilalDesconsiderada) Then itm2.SubItems.Add(FuncoesGerais.Relatorios.Retornatipomarcacaodescrito(CInt(identificadordaFilalDesconsiderada))) Else itm2.SubItems.Add(identificadordaFilalDesconsiderada) 'm2
                itm2.SubItems.Add(identificadordaFilalDesconsiderada) 'm3
                itm2.SubItems.Add(listadesconsideradosdata(cont)) 'm4
                itm2.SubItems.Add(listadesconsideradosdata(cont + 5)) 'm5
                ' Red with white text sets discarded rows apart from the valid punches above them.
                itm2.BackColor = Color.Red
                itm2.ForeColor = Color.White
                listamarcacoes.Items.Add(itm2)
                cont += 6
            Next
        End If
    End Sub
    ''' <summary>
    ''' Prepares the form for adjustment mode: it moves the calendar to the current month and year,
    ''' sets the date label to today, and enables resend according to configuration option "28".
    ''' </summary>
    Public Sub janelaajustedeponto()
        Me.Text = "Ajuste de Ponto"
        calendario.ActiveMonth.Month = Format(Date.Now, "MM")
        calendario.ActiveMonth.Year = Format(Date.Now, "yyyy")
        txtcodfuncionario.Focus()
        lbldata.Text = Format(Date.Now, "dd/MM/yyyy")
        cmdreenviaconfirmacao.Enabled = FuncoesGerais.Configuracoes.Retorna_opcao_padrao("28", App_Path)
    End Sub
    Private Sub Cmdatualizarinformacoes_Click(sender As Object, e As EventArgs) Handles Cmdatualizarinformacoes.Click
        AtualizarInformacoesTemporeal()

    End Sub
    ''' <summary>
    ''' Builds one row per employee with today's punches. It is blocked unless the user has
    ''' permission 39, and reads either the live database or the offline store depending on
    ''' `ModoOffline`.
    ''' </summary>
    Private Sub AtualizarInformacoesTemporeal()
        Dim listafuncionarios As New List(Of String)
        Dim datahoje As Date = DateAndTime.Now
        If verificaseusuariotempermissao(39) = False Then 'FUNÇÃO 39
            FrmTelaPrincipal.StatusServidor.Text = "FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO: TEMPO REAL"
            Exit Sub
        End If
        FrmTelaPrincipal.StatusServidor.Text = "Carregando Ponto em Tempo Real... " & datahoje
        If ModoOffline = False Then
            listafuncionarios = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)
        Else
            listafuncionarios = Classebuscaoffline.Retornadadosfuncionarios("", False, True, ConexaoClienteCNPJ)
            FrmTelaPrincipal.StatusServidor.Text = "Utilizando Dados OFFLINE"
        End If
        listatemporeal.Items.Clear()
        ' Yields to the message loop so the cleared grid and status text repaint before the punch
        ' query runs.
        DoEvents()
        Dim listadeinseridos As New List(Of String)
        If ModoOffline = False Then
            listadeinseridos = classebuscainseridos.Retornalistainseridosnadata(datahoje, tipobasedados, ConexaoClienteCrypt)
            LBLMODOOFFLINE.Visible = False
        Else
            'executa rotina de busca das marcacoes offline
            Dim clinseridosoff As New CarbonOffline.DadosInseridosOffline
            listadeinseridos = clinseridosoff.RetornalistainseridosOFFLINEnadata(datahoje, tipobasedados, ConexaoClienteCrypt, ConexaoClienteCNPJ)
            LBLMODOOFFLINE.Visible = True
        End If
        Dim codigoempresa As String = ""
        ' The company code is the combo text starting two characters after the first hyphen, which
        ' skips the hyphen and a space. For "ABC - 12" the hyphen is at 5, so Mid starts at 7 and
        ' gives "12". With no hyphen the code stays empty and no filter applies.
        Dim posicaohifen As Integer = InStr(comboempresas2.Text, "-")
        If posicaohifen > 0 Then
            codigoempresa = Mid(comboempresas2.Text, posicaohifen + 2)
        End If
        For cont = 0 To listafuncionarios.Count - 1
            ' Employee records take 68 slots (67 added at the end of the loop plus 1 from Next).
            ' Slot 0 is the code, slot 3 the name and slot 57 the company.
            Dim empresadofuncionario As String = listafuncionarios(cont + 57)
            Dim empresaselecionada As Boolean = True
            ' An employee is excluded only when both the selected company and the employee's
            ' company are non-empty and differ.
            If codigoempresa <> "" And empresadofuncionario <> "" Then
                If codigoempresa <> empresadofuncionario Then
                    empresaselecionada = False
                End If
            End If
            If empresaselecionada = True Then
                Dim itm2 As New ListViewItem
                Dim datahoje2 As String = Format(datahoje, "dd/MM/yyyy")
                Dim datahoje22 As String = Format(datahoje, "yyyyMMdd")
                Dim codigofuncionario As String = listafuncionarios(cont)
                Dim nomefuncionario As String = listafuncionarios(cont + 3)
                itm2.Text = datahoje22
                itm2.SubItems.Add(datahoje2)
                itm2.SubItems.Add(codigofuncionario)
                itm2.SubItems.Add(nomefuncionario)
                Dim inseridos As New List(Of String)
                inseridos = FuncoesGerais.Relatorios.Retornalistainseridosnodia(codigofuncionario, listadeinseridos, datahoje)
                ' An employee with no punches today gets twelve "AUSENTE" and blank column pairs
                ' and a salmon background.
                If inseridos.Count = 0 Then
                    For cont22 = 0 To 11
                        itm2.SubItems.Add("AUSENTE")
                        itm2.SubItems.Add("")
                    Next
                    itm2.BackColor = Color.LightSalmon
                Else
                    Dim cont23 As Integer = 0
                    Dim cont24 As Integer = 0
                    ' Each punch record takes six slots and adds a time column (slot 2) and a
                    ' column joining slot 0 and slot 4 with ": ". `cont24` counts the punches
                    ' added.
                    For cont23 = 0 To inseridos.Count - 1
                        itm2.SubItems.Add(inseridos(cont23 + 2))
                        itm2.SubItems.Add(inseridos(cont23) & ": " & inseridos(cont23 + 4))
                        cont23 += 5
                        cont24 += 1
                    Next
                    ' Padding starts after the punch count; with 3 punches the counter runs from 4
                    ' to 11, adding eight "--:--" pairs.
                    For cont22 = cont24 + 1 To 11
                        itm2.SubItems.Add("--:--")
                        itm2.SubItems.Add("")
                    Next
                    itm2.BackColor = Color.LightGreen
                End If
                listatemporeal.Items.Add(itm2)
            End If
            cont += 67
        Next
    End Sub

    Private Sub cmdcarregamarcacoes_Click(sender As Object, e As EventArgs) Handles cmdcarregamarcacoes.Click
        carregamarcacoesvalidasegeral(False)
    End Sub

    ''' <summary>
    ''' Changing month clears every day code to "XXXX", points the date label at day 1 of the shown
    ''' month, and reloads the monthly schedule for it. For example, month 3 gives "01/03/" followed
    ''' by the year.
    ''' </summary>
    Private Sub calendario_MonthChanged(sender As Object, e As MonthChangedEventArgs) Handles calendario.MonthChanged
        calendario.ResetDateInfo()
        Dim tempo As Integer
        For tempo = 1 To 31
            dadosdias(tempo) = "XXXX"
        Next
        lbldata.Text = "01/" & Format(calendario.ActiveMonth.Month, "0#") & "/" & calendario.ActiveMonth.Year
        CarregaEscalaMensal()
    End Sub
    ''' <summary>
    ''' Only the first selected date is used, and the punch frame is hidden before the reload.
    ''' </summary>
    Private Sub calendario_DayClick(sender As Object, e As DayClickEventArgs) Handles calendario.DayClick
        If calendario.SelectedDates.Count > 0 Then
            lbldata.Text = Format(calendario.SelectedDates(0).Date, "dd/MM/yyyy")
            framemarcacoesvalidas.Visible = False
            carregamarcacoesvalidasegeral(False)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every text change, so each keystroke triggers a database lookup. A reply with more
    ''' than four items counts as a found employee.
    ''' </summary>
    Private Sub txtcodfuncionario_TextChanged(sender As Object, e As EventArgs) Handles txtcodfuncionario.TextChanged
        Dim funcionario As New List(Of String)
        funcionario = classebuscafuncionarios.Retornadadosfuncionarios(txtcodfuncionario.Text, tipobasedados, ConexaoClienteCrypt, False, False)
        ' Day codes are reset before the lookup outcome is known, so an invalid code also leaves
        ' every day on "XXXX".
        calendario.ResetDateInfo()
        Dim tempo As Integer
        For tempo = 1 To 31
            dadosdias(tempo) = "XXXX"
        Next
        If funcionario.Count > 4 Then
            DesTravarTxts(Me)
            PreencheFotoJanela(txtcodfuncionario.Text, Picfotoempresa, 2, True)
            txtnomefuncionario.Text = funcionario(3)
            ' Slot 58 holds the monthly schedule code. Only a non-empty, non-zero numeric value is
            ' stored, and anything else puts a notice text in the label.
            Dim codigocarga As String = funcionario(58)

            If codigocarga <> "" And codigocarga <> "0" And IsNumeric(codigocarga) Then
                lblcodigocarga.Text = codigocarga
            Else
                lblcodigocarga.Text = "Escala Mensal NÃO SELECIONADA"
            End If

            ' The full schedule list is reloaded here because `carregamarcacoesdodia` looks up
            ' both the day's schedule and its second entry in `listaCHCompleta`.
            listaCHCompleta = classebuscahorarios.Retornadadoshorarios("", tipobasedados, ConexaoClienteCrypt, False)
            txtnomefuncionario.BackColor = System.Drawing.Color.Aqua
            ' Slot 59 is the pre-assigned code. Its record supplies the description at index 1 and
            ' two times at indexes 2 and 3, and the panel appears only when the record has more
            ' than three items.
            Dim codigopreassinalado As String = funcionario(59)
            FramePreassinalado.Visible = False

            If codigopreassinalado <> "" And codigopreassinalado <> "0" Then
                Lblcodpreassinalado.Text = codigopreassinalado
                Dim preassinalado As New List(Of String)
                preassinalado = classebuscapreassinalados.Retornadadopreassinalados(codigopreassinalado, tipobasedados, ConexaoClienteCrypt)
                If preassinalado.Count > 3 Then
                    lbldescricao.Text = preassinalado(1)
                    Lblhorariopre0.Text = preassinalado(2)
                    Lblhorariopre1.Text = preassinalado(3)
                    FramePreassinalado.Visible = True
                End If
            End If
            ' The monthly schedule loads before the punches so that the day lookup in
            ' `carregamarcacoesdodia` runs after it.
            CarregaEscalaMensal()
            Frameinformacoes.Visible = True
            cmddesconsiderar.Enabled = True
            cmdincluimarcacao.Enabled = True
            cmdcarregamarcacoes.Enabled = True
            carregamarcacoesvalidasegeral(False)
        Else
            Picfotoempresa.Image = Nothing
            txtnomefuncionario.Text = "SELECIONE O FUNCIONÁRIO"
            txtnomefuncionario.BackColor = Color.White
            cmdcarregamarcacoes.Enabled = False
            FramePreassinalado.Visible = False
            Frameinformacoes.Visible = False
            cmddesconsiderar.Enabled = False
            cmdincluimarcacao.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Builds the month key from the two-digit month of the date label, then the year, then the
    ''' schedule code. For example, month 3 with code 7 gives "03", the year, and "7".
    ''' </summary>
    Private Sub CarregaEscalaMensal()
        Dim codigocarga As String = lblcodigocarga.Text
        If lblcodigocarga.Text <> "" And lblcodigocarga.Text <> "0" Then
            Dim idmesano As String = Format(CDate(lbldata.Text).Month, "0#") & CDate(lbldata.Text).Year & codigocarga
            preenchedadoscargapormes(idmesano)
        End If
    End Sub

    ''' <summary>
    ''' Needs permission 15 and the employee checks, then swaps the main frame for the inclusion
    ''' frame. The four time boxes are pre-filled from the day's schedule only when the first box is
    ''' blank, skipping any label still showing "XX:XX".
    ''' </summary>
    Private Sub cmdincluimarcacao_Click(sender As Object, e As EventArgs) Handles cmdincluimarcacao.Click
        epErro.Clear()
        If verificaseusuariotempermissao(15) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If
        If verificacoesiniciais() = False Then
            Exit Sub
        Else
            ' Making the include button the form's AcceptButton lets Enter submit the new punch.
            Me.AcceptButton = cmdincluir
            frameincluimarcacao.Visible = True
            frameajusteprincipal.Visible = False
            If txthoraincluir.Text.Replace(":", "").Trim = "" Then
                If lblentrada01.Text <> "XX:XX" Then
                    txthoraincluir.Text = lblentrada01.Text
                End If
                If lblsaida01.Text <> "XX:XX" Then
                    txthoraincluir02.Text = lblsaida01.Text
                End If
                If lblentrada02.Text <> "XX:XX" Then
                    Txthoraincluir3.Text = lblentrada02.Text
                End If
                If lblsaida02.Text <> "XX:XX" Then
                    Txthoraincluir4.Text = lblsaida02.Text
                End If
            End If
            txthoraincluir.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns False, with an error or status message, when the employee lookup gives fewer than
    ''' six items or the employee's company in slot 57 fails the user's company check. Otherwise it
    ''' returns True.
    ''' </summary>
    Public Function verificacoesiniciais() As Boolean
        epErro.Clear()
        Dim funcionario As New List(Of String)
        funcionario = classebuscafuncionarios.Retornadadosfuncionarios(txtcodfuncionario.Text, tipobasedados, ConexaoClienteCrypt, False, False)
        If funcionario.Count < 6 Then
            txtnomefuncionario.Text = "SELECIONE O FUNCIONÁRIO"
            epErro.SetError(txtcodfuncionario, "Selecione um funcionário Válido!")
            Return False
        Else
            If Verificaseempresapertenceusuario(funcionario(57)) = False Then
                FrmTelaPrincipal.StatusServidor.Text = "FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!" & vbCr & "EMPRESA PERMITIDA AO USUÁRIO NÃO É A MESMA DO REGISTRO ATUAL! ACESSO NEGADO!"
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Fills the discard list from the shown punches and switches to the discard frame. It needs
    ''' permission 15 and a valid employee and date.
    ''' </summary>
    Private Sub cmddesconsiderar_Click(sender As Object, e As EventArgs) Handles cmddesconsiderar.Click
        Dim tempo As Integer = 0

        epErro.Clear()

        If verificaseusuariotempermissao(15) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If
        If verificacoesiniciais() = False Then
            Exit Sub
        Else
            If IsDate(lbldata.Text) = False Then
                FrmTelaPrincipal.StatusServidor.Text = "Data Inválida!: " & lbldata.Text
                Exit Sub
            End If
            ' When nothing is shown yet, it loads the day first with the error prompt on, then
            ' checks again so an empty day stops with an error.
            If listamarcacoes.Items.Count = 0 Then
                carregamarcacoesdodia(lbldata.Text, txtcodfuncionario.Text, True, False)
            End If
            If listamarcacoes.Items.Count = 0 Then
                epErro.SetError(listamarcacoes, "Não Há Marcações Válidas a Serem DESCONSIDERADAS")
                Exit Sub
            Else
                listadesconsiderar.Items.Clear()
                For tempo = 0 To listamarcacoes.Items.Count - 1
                    Dim itm As New ListViewItem
                    itm.Text = listamarcacoes.Items(tempo).SubItems(0).Text
                    itm.SubItems.Add(listamarcacoes.Items(tempo).SubItems(1).Text)
                    itm.SubItems.Add(listamarcacoes.Items(tempo).SubItems(2).Text)
                    ' Rows with type code "5" are left out of the discard choices, and only the
                    ' first three columns are copied.
                    If listamarcacoes.Items(tempo).SubItems(3).Text <> "5" Then
                        listadesconsiderar.Items.Add(itm)
                    End If
                Next
            End If
            frameajusteprincipal.Visible = False
            framedesconsidera.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same as the load button, but it also lists the day's discarded punches in red.
    ''' </summary>
    Private Sub cmdmarcacoes_Click(sender As Object, e As EventArgs) Handles cmdmarcacoes.Click
        carregamarcacoesvalidasegeral(True)
    End Sub
End Class
