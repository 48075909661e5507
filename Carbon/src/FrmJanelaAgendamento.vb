''' <summary>
''' Shows one appointment record at a time and lets the user create, edit, delete and browse
''' appointments through the data classes held in the fields below. Records reach the screen through
''' Carregadadosagendamento, which fetches a row as a list of strings and hands it to
''' PreenchedadosAgendamentos to fill the controls by position. The back, next and schedule-list
''' handlers all go through that same path. The lblstatus caption is the form's shared mode state:
''' mudastatus sets it, and the save and close handlers read it to choose between inserting,
''' updating and warning about unsaved edits. Typing a client, employee or service code triggers a
''' lookup that fills the matching name box.
''' </summary>
Public Class FrmJanelaAgendamento
    'Inicia Classes Necessárias Para a Janela Agendamento
    Dim Classebuscaagendamentos As New zalratec.Dadosagendamentos
    ''' <summary>
    ''' Used on each change of the employee code box to look up the employee's name, as the next two
    ''' fields do for clients and services.
    ''' </summary>
    Dim classebuscafuncionarios As New zalratec.Dadosfuncionarios
    Dim classebuscacliente As New zalratec.Dadosclientes
    Dim classebuscaservico As New zalratec.Dadosservicos
    Private Sub CmdNovo_Click(sender As Object, e As EventArgs) Handles CmdNovo.Click
        FrmTelaPrincipal.JanelaAgendamento(Now(), "")
    End Sub
    ''' <summary>
    ''' Steps to the previous record by fetching every stored appointment code, letting
    ''' VoltarRegistro pick the neighbour of the code in lblcodigo, and loading it.
    ''' </summary>
    Private Sub CmdVoltar_Click(sender As Object, e As EventArgs) Handles CmdVoltar.Click
        Dim retornoIdRegistroAtual As String = lblcodigo.Text
        Dim retornoidregistrooriginal As String = retornoIdRegistroAtual
        Dim listaderegistros As New List(Of String) ' lista com todos os registros de agendamento
        listaderegistros = Classebuscaagendamentos.Retornalistadecodigoscadastradosagendamentos(FuncoesGerais.ConexaoClienteCNPJ, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)

        ' A one-item list whose item is not numeric is a status reply, not a code. NAOENCONTRADO
        ' means there are no records, and any other text is shown as the error. A single numeric
        ' item is a real code and falls through.
        If listaderegistros.Count = 1 Then
            If Not IsNumeric(listaderegistros(0)) Then
                If listaderegistros(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                    Exit Sub
                End If
                FrmTelaPrincipal.StatusServidor.Text = listaderegistros(0)
                Exit Sub
            End If
        End If

        retornoIdRegistroAtual = FuncoesPrincipais.VoltarRegistro(listaderegistros, retornoIdRegistroAtual)

        ' Int drops any fractional part before the value is turned back into text, so "12" reloads
        ' as "12".
        Carregadadosagendamento(CStr(Int(CObj(retornoIdRegistroAtual))))
        ' An unchanged code means there was no earlier record, so the current one was simply
        ' reloaded and the status is overwritten to say so.
        If retornoidregistrooriginal = retornoIdRegistroAtual Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
        End If
    End Sub
    ''' <summary>
    ''' An empty code returns True without touching the form. A reply of three items or fewer is
    ''' read as a status list: item 0 holds ERRO or NAOENCONTRADO, and items 1 and 2 hold the
    ''' details. Any such reply returns False. Longer replies are treated as a full row.
    ''' </summary>
    Function Carregadadosagendamento(ByVal codigoaverificar As String) As Boolean
        If codigoaverificar = "" Then Return True
        Dim listdadosfuncionario As New List(Of String)
        listdadosfuncionario = Classebuscaagendamentos.Retornadadosagendamentos(codigoaverificar, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        If listdadosfuncionario.Count <= 3 Then
            Select Case listdadosfuncionario(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do Funcionário " & listdadosfuncionario(2) + " - " + listdadosfuncionario(1)
                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " + listdadosfuncionario(1)
            End Select
            Return False
        End If
        ' PreenchedadosAgendamentos always returns True, and the message set here replaces the one
        ' it writes to the status bar.
        If PreenchedadosAgendamentos(listdadosfuncionario) Then
            FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Funcionário Carregado com Sucesso: " + listdadosfuncionario(2)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Maps the row by fixed position: 0 code, 1 registration date, 2 time, 3 and 4 client code and
    ''' name, 5 consultation date, 6 and 7 employee code and name, 8 status, 9 consultation type, 10
    ''' codconvenio, 11 end time and 12 service code. The row therefore needs at least 13 items.
    ''' </summary>
    Private Function PreenchedadosAgendamentos(ByVal listadadosfuncionario As List(Of String)) As Boolean
        lblcodigo.Text = listadadosfuncionario(0)
        lbldatacadastro.Text = listadadosfuncionario(1)
        txthorario.Text = listadadosfuncionario(2)
        ' A changed code fires txtcodcliente_TextChanged, which fills the name box from the
        ' database. The next line then overwrites that name with item 4 of the row. The employee
        ' fields follow the same order.
        txtcodcliente.Text = listadadosfuncionario(3)
        txtnomecliente.Text = listadadosfuncionario(4)
        lbldataconsulta.Text = listadadosfuncionario(5)
        txtcodfuncionario.Text = listadadosfuncionario(6)
        txtnomefuncionario.Text = listadadosfuncionario(7)

        ' A status other than "0", "1" or "2" leaves the three options as they were.
        Select Case listadadosfuncionario(8)
            Case "0"
                optstatus0.Checked = True
            Case "1"
                optstatus1.Checked = True
            Case "2"
                optstatus2.Checked = True
        End Select

        combotipoconsulta.Text = listadadosfuncionario(9)
        txtcodconvenio.Text = listadadosfuncionario(10)
        txthorafim.Text = listadadosfuncionario(11)

        ' The row carries no service name, so Txtnomeservico is filled only by the lookup this
        ' assignment triggers.
        Txtcodservico.Text = listadadosfuncionario(12)

        ' The record is locked and the form is set to mode 0. In this state the next Salvar press
        ' only unlocks the record for editing.
        FuncoesPrincipais.TravarTxts(Me)
        FrmTelaPrincipal.StatusServidor.Text = "Agendamento Carregado com Sucesso! (" + txtnomecliente.Text + ")"
        Text = "Agendamento - " + txtnomecliente.Text

        FuncoesGerais.mudastatus(lblstatus, 0)
        Return True
    End Function
    ''' <summary>
    ''' Mirrors CmdVoltar but moves forward with AvancarRegistro. An unchanged code means the last
    ''' record was already shown.
    ''' </summary>
    Private Sub CmdAvancar_Click(sender As Object, e As EventArgs) Handles CmdAvancar.Click
        Dim retornoIdRegistroAtual As String = lblcodigo.Text
        Dim retornoidregistrooriginal As String = retornoIdRegistroAtual
        Dim listaderegistros As New List(Of String) ' lista com todos os registros de agendamento
        listaderegistros = Classebuscaagendamentos.Retornalistadecodigoscadastradosagendamentos(FuncoesGerais.ConexaoClienteCNPJ, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)

        If listaderegistros.Count = 1 Then
            If Not IsNumeric(listaderegistros(0)) Then
                If listaderegistros(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                    Exit Sub
                End If
                FrmTelaPrincipal.StatusServidor.Text = listaderegistros(0)
                Exit Sub
            End If
        End If

        retornoIdRegistroAtual = FuncoesPrincipais.AvancarRegistro(listaderegistros, retornoIdRegistroAtual)

        Carregadadosagendamento(CStr(Int(CObj(retornoIdRegistroAtual))))
        If retornoidregistrooriginal = retornoIdRegistroAtual Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
        End If
    End Sub
    ''' <summary>
    ''' Opens the main form's search window with these fixed arguments and passes this form as the
    ''' target.
    ''' </summary>
    Private Sub CmdLocalizar_Click(sender As Object, e As EventArgs) Handles CmdLocalizar.Click
        FrmTelaPrincipal.ChamJanelaLocalizacao(5, Me, 0, False)
    End Sub
    Private Sub CmdSalvar_Click(sender As Object, e As EventArgs) Handles CmdSalvar.Click
        SalvarRegistroagendamento()
    End Sub

    ''' <summary>
    ''' One button serves three purposes, decided by lblcodigo and lblstatus. A non-numeric code
    ''' inserts a new record, the "Modificando Registro" caption updates the current record, and any
    ''' other state only switches the form into edit mode.
    ''' </summary>
    Private Sub SalvarRegistroagendamento()
        Dim AGENDAMENTO As New zalratec.Dadosagendamentos.agendamentosObj ' Armazenar dados que serão inseridos ou atualizados no banco de dados
        AGENDAMENTO.datacadastro = lbldatacadastro.Text
        AGENDAMENTO.horario = txthorario.Text
        AGENDAMENTO.codcliente = txtcodcliente.Text
        AGENDAMENTO.nomecliente = txtnomecliente.Text
        AGENDAMENTO.dataconsulta = lbldataconsulta.Text
        AGENDAMENTO.codfuncionario = txtcodfuncionario.Text
        AGENDAMENTO.nomefuncionario = txtnomefuncionario.Text
        ' If no option is checked, status is not assigned here.
        If optstatus0.Checked Then AGENDAMENTO.status = 0
        If optstatus1.Checked Then AGENDAMENTO.status = 1
        If optstatus2.Checked Then AGENDAMENTO.status = 2
        AGENDAMENTO.tipoconsulta = combotipoconsulta.Text
        AGENDAMENTO.codconvenio = txtcodconvenio.Text
        AGENDAMENTO.horafim = txthorafim.Text

        AGENDAMENTO.codservico = Txtcodservico.Text

        ' The new code is one more than the highest stored code, so a highest code of 41 gives 42.
        ' If the result is below 1, the insert is skipped and execution continues to the update
        ' and edit branches below.
        If Not IsNumeric(lblcodigo.Text) Then 'se o Código do Agendamento ainda não existir no banco de dados
            Dim novocodigofuncionario As Integer = Classebuscaagendamentos.RetornaMaiorcodigoCadastradoAgendamentos(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            novocodigofuncionario += 1 'Gera um Novo Código Para o Registro
            If novocodigofuncionario >= 1 Then
                AGENDAMENTO.codigo = novocodigofuncionario
                ' Gravaragendamentos reports success with a numeric reply. Any other text is shown
                ' as the error and leaves the form unlocked.
                Dim retorno As String = Classebuscaagendamentos.Gravaragendamentos(AGENDAMENTO, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                'usa o método Gravaragendamentos para salvar o novo registro
                If IsNumeric(retorno) Then
                    Text = "Agendamento - " + txtnomecliente.Text
                    ' Once the new code is written to lblcodigo, later saves take the update or
                    ' edit path instead of inserting again.
                    lblcodigo.Text = CStr(novocodigofuncionario)
                    FuncoesGerais.mudastatus(lblstatus, 0)
                    FuncoesPrincipais.TravarTxts(Me)
                    FrmTelaPrincipal.StatusServidor.Text = "Agendamento Cadastrado com Sucesso!"
                Else
                    FrmTelaPrincipal.StatusServidor.Text = retorno
                End If
                Exit Sub
            End If
        End If
        'MODIFICA REGISTRO
        If lblstatus.Text = "Modificando Registro" Then 'Se estiver Modificando um registro do banco de Dados
            AGENDAMENTO.codigo = CInt(lblcodigo.Text)
            ' As with inserts, a numeric reply counts as success and then relocks the form. Other
            ' text is shown as the error and keeps edit mode on.
            Dim retorno As String = Classebuscaagendamentos.Atualizaragendamentos(AGENDAMENTO, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) 'envia o registro Para Atualização
            If IsNumeric(retorno) Then
                Text = "Agendamento - " + txtnomecliente.Text
                FrmTelaPrincipal.StatusServidor.Text = "Agendamento Alterado com Sucesso!"
                FuncoesGerais.mudastatus(lblstatus, 0)
                FuncoesPrincipais.TravarTxts(Me)
            Else
                FrmTelaPrincipal.StatusServidor.Text = retorno
            End If
            Exit Sub
        End If
        ' Reached on a loaded, locked record: this first Salvar press only unlocks it, as
        ' CmdModificar does, and the save happens on the next press.
        FuncoesGerais.mudastatus(lblstatus, 2) 'permitir Modificação de Registro
        FuncoesPrincipais.DesTravarTxts(Me)
        txtcodcliente.Focus()
    End Sub

    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        ' Clears any markers left on epErro before the inputs are unlocked.
        epErro.Clear()
        FuncoesGerais.mudastatus(lblstatus, 2) ' permitir modificação na telas
        FuncoesPrincipais.DesTravarTxts(Me)
        txtcodcliente.Focus()
    End Sub

    Private Sub CmdExcluir_Click(sender As Object, e As EventArgs) Handles CmdExcluir.Click
        ' Mode 3 is shown while the confirmation is open, and the form is reset to mode 0 if the
        ' user answers No.
        FuncoesGerais.mudastatus(lblstatus, 3)
        'Pergunta se tem certeza que deseja excluir o registro
        Dim retornoexcluir As MsgBoxResult = MsgBox("Deseja Realmente Excluir o Registro " & lblcodigo.Text & " ?" & vbCr & txtnomecliente.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, FuncoesGerais.nomeaplicativo)
        If retornoexcluir = MsgBoxResult.No Then 'se NÃO
            FuncoesGerais.mudastatus(lblstatus, 0)
            Exit Sub 'sai do exclui
        End If
        ' The delete runs only when lblcodigo holds a numeric code. Afterwards this window closes
        ' only if the main form's JanelaAgendamento returns True.
        If IsNumeric(lblcodigo.Text) Then Classebuscaagendamentos.Excluiragendamentos(CInt(lblcodigo.Text), FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"
        If FrmTelaPrincipal.JanelaAgendamento(Now(), "") Then Me.Close()
    End Sub

    Private Sub CmdFechar_Click(sender As Object, e As EventArgs) Handles CmdFechar.Click
        ' Only the "Modificando Registro" caption asks for confirmation. In every other mode the
        ' window closes at once.
        If lblstatus.Text = "Modificando Registro" Then
            Dim Retorno As MsgBoxResult = MsgBox("Você está modificando um registro!" & Chr(13) & "Deseja sair mesmo assim?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, FuncoesGerais.nomeaplicativo)
            If Retorno = MsgBoxResult.No Then Exit Sub
        End If
        Me.Close()
    End Sub
    Private Sub calendarioinicial_DayClick(sender As System.Object, e As Pabo.Calendar.DayClickEventArgs) Handles calendarioinicial.DayClick
        ' Only the first selected date is used. It becomes the consultation date, and DiaClicado
        ' refills listahorarios for that day.
        If calendarioinicial.SelectedDates.Count > 0 Then
            lbldataconsulta.Text = CStr(calendarioinicial.SelectedDates(0).Date)
            FuncoesGerais.DiaClicado(calendarioinicial.SelectedDates(0).Date, listahorarios)
        End If
    End Sub
    Private Sub FrmJanelaAgendamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' New records default to today's registration date, and the form opens in mode 1.
        lbldatacadastro.Text = Format(Now(), "dd/MM/yyyy")
        FuncoesGerais.mudastatus(lblstatus, 1)
    End Sub

    Private Sub listahorarios_Click(sender As Object, e As EventArgs) Handles listahorarios.Click
        If listahorarios.SelectedItems.Count > 0 Then
            ' The appointment code is read from the row's second column. An empty cell loads
            ' nothing because Carregadadosagendamento returns early on an empty code.
            Dim codagendamentoselecionado As String = listahorarios.SelectedItems(0).SubItems(1).Text
            Carregadadosagendamento(codagendamentoselecionado)
        End If
    End Sub

    Private Sub Cmdatualizar_Click(sender As Object, e As EventArgs) Handles Cmdatualizar.Click
        ' Without a calendar selection, the day comes from lbldataconsulta, so that label must
        ' hold text that CDate can parse.
        If calendarioinicial.SelectedDates.Count > 0 Then
            FuncoesGerais.DiaClicado(calendarioinicial.SelectedDates(0).Date, listahorarios)
        Else
            FuncoesGerais.DiaClicado(CDate(lbldataconsulta.Text), listahorarios)
        End If
    End Sub

    Private Sub txtcodfuncionario_TextChanged(sender As Object, e As EventArgs) Handles txtcodfuncionario.TextChanged
        ' Runs on every change, including those made by PreenchedadosAgendamentos. A known code
        ' puts item 3 of the employee row in the name box and tints it aqua; an unknown code shows
        ' a prompt on white.
        If CBool(classebuscafuncionarios.verificasecodigofuncionariosexiste(txtcodfuncionario.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)) Then 'O funcionário Existe
            Dim listafuncionario As List(Of String) = classebuscafuncionarios.Retornadadosfuncionarios(txtcodfuncionario.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, False, False)
            txtnomefuncionario.Text = listafuncionario(3)
            txtnomefuncionario.BackColor = Color.Aqua
        Else
            txtnomefuncionario.Text = "SELECIONE O FUNCIONÁRIO"
            txtnomefuncionario.BackColor = Color.White
        End If
    End Sub

    Private Sub txtcodcliente_TextChanged(sender As Object, e As EventArgs) Handles txtcodcliente.TextChanged
        ' Same pattern as the employee lookup, but the client name is item 2 of the client row.
        If CBool(classebuscacliente.verificasecodigoclientesexiste(txtcodcliente.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)) Then 'O cliente Existe
            Dim listacliente As List(Of String) = classebuscacliente.Retornadadosclientes(txtcodcliente.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            txtnomecliente.Text = listacliente(2)
            txtnomecliente.BackColor = Color.Aqua
        Else
            txtnomecliente.Text = "SELECIONE O CLIENTE"
            txtnomecliente.BackColor = Color.White
        End If
    End Sub

    Private Sub Txtcodservico_TextChanged(sender As Object, e As EventArgs) Handles Txtcodservico.TextChanged
        ' Same pattern, with the service name taken from item 2 of the service row.
        If CBool(classebuscaservico.verificasecodigoservicosexiste(Txtcodservico.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)) Then 'O serviço Existe
            Dim listaservico As List(Of String) = classebuscaservico.Retornadadosservicos(Txtcodservico.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, False, False)
            Txtnomeservico.Text = listaservico(2)
            Txtnomeservico.BackColor = Color.Aqua
        Else
            Txtnomeservico.Text = "SELECIONE O SERVIÇO"
            Txtnomeservico.BackColor = Color.White
        End If
    End Sub

End Class
