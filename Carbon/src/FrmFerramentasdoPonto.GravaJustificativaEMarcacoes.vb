' Manages justification records, manual clock marks and disregarded marks for a time-attendance
' tools form. Justifications can be saved, changed, deleted and browsed, for one employee or for
' every checked row of an employee list. Manual marks allow up to four times for one employee and
' date, and any single mark can be set to be disregarded. Every insert asks the matching lookup
' object for its highest stored code and writes with that value plus one. Form state lives in
' controls: a non-numeric lblcodigo means an unsaved record, and LblStatus text decides whether
' saving updates the record or only unlocks the form for editing.
Imports System.Drawing.Drawing2D
Imports zalratec
Imports System.ComponentModel
Imports DPUruNet
Imports CIDBACKEND

Partial Public Class FrmFerramentasdoPonto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Switches from the registration frame to the search frame and pre-fills the search range in
    ''' dd/MM/yyyy, running from exactly one calendar month before now up to today, with both boxes
    ''' left editable.
    ''' </summary>
    Sub AbreLocalizarapresentacoes()
        txtdatabusca.Text = Format(Now.AddMonths(-1), "dd/MM/yyyy")
        txtbuscafinal.Text = Format(Now, "dd/MM/yyyy")
        framecadastroapresentacoes.Visible = False
        framelocalizaapresentacao.Visible = True
        txtdatabusca.ReadOnly = False
        txtbuscafinal.ReadOnly = False
        txtdatabusca.Focus()
    End Sub


    ''' <summary>
    ''' Validates before dispatching to the single-employee or list save. The order is permission
    ''' 80, then employee, then date, then duplicate warning. Each failed check marks the offending
    ''' control through epErro and stops before anything is written.
    ''' </summary>
    Private Sub CmdSalvar_Click(sender As Object, e As EventArgs) Handles CmdSalvar.Click
        epErro.Clear()
        If FuncoesGerais.verificaseusuariotempermissao(80) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If
        ' An empty employee name is accepted only in all-employees mode, because the list save
        ' takes each code from the checked rows instead of this field.
        If Txtnomefuncionario2.Text.Trim = "" And chktodososfuncionarios.Checked = False Then
            epErro.SetError(Me.Txtnomefuncionario2, "Selecione um Funcionário Válido")
            FrmTelaPrincipal.StatusServidor.Text = "Selecione um Funcionário Válido"
            txtcodfuncionario2.Focus()
            Exit Sub
        End If
        Dim datalancamento As String = txtdataapresentacao.Text
        If optperiodo.Checked = True Then
            ' combomes is zero-based, so one is added and the result padded to two digits. Day "5"
            ' with month index 2 gives "5/03/" followed by the trimmed year text, which IsDate
            ' then checks.
            datalancamento = combodia.Text & "/" & Format(combomes.SelectedIndex + 1, "0#") & "/" & comboano.Text.Trim
            If IsDate(datalancamento) = False Then
                epErro.SetError(Me.combodia, "Data Inválida!")
                combodia.Focus()
                Exit Sub
            End If
        Else
            If IsDate(datalancamento) = False Then
                epErro.SetError(Me.txtdataapresentacao, "Data Inválida!")
                txtdataapresentacao.Focus()
                Exit Sub
            End If
        End If
        ' The duplicate lookup always uses txtcodfuncionario2, even in all-employees mode.
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the save.
        If classebuscaapresentacoes.verificasedatapossuiapresentacaocadastrada(CDate(datalancamento), txtcodfuncionario2.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then
            If MsgBox("Já existe Apresentação para este funcionário, para esta data!" & vbCr & "Deseja continuar mesmo assim?" & vbCr & "Data:" & datalancamento, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, FuncoesGerais.nomeaplicativo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If chktodososfuncionarios.Checked = True Then
            SalvarRegistroJustificativaFuncionariosSelecionados(listafuncionarios)
        Else
            SalvarRegistroJustificativa()
        End If
    End Sub
    ''' <summary>
    ''' Builds one justification from the form and ends in one of three ways. A non-numeric
    ''' lblcodigo gives an insert, and the "Modificando Registro" status gives an update. Any other
    ''' state only unlocks the form, so the first save on a read-only record acts like CmdModificar.
    ''' </summary>
    Private Sub SalvarRegistroJustificativa()
        epErro.Clear()
        Dim novoregistro As New zalratec.Dadosapresentacoes.apresentacoesObj
        novoregistro.datacadastro = Lbldatacadastro.Text.Trim
        novoregistro.codfuncionario = txtcodfuncionario2.Text
        novoregistro.datacadastro = Lbldatacadastro.Text
        novoregistro.descricao = Txtmotivo.Text
        novoregistro.motivoopcao = combomotivoopcao.Text
        ' The assignments run in the order 6, 7, 9, 10, 8, so if more than one option were checked
        ' the later one wins. If none is checked, opcaotipo keeps the object's own initial value.
        If optopcaoatestado6.Checked = True Then novoregistro.opcaotipo = 6
        If optopcaoatestado7.Checked = True Then novoregistro.opcaotipo = 7
        If optopcaoatestado9.Checked = True Then novoregistro.opcaotipo = 9
        If optopcaoatestado10.Checked = True Then novoregistro.opcaotipo = 10
        If optopcaoatestado8.Checked = True Then novoregistro.opcaotipo = 8
        ' Both period dates are built from the combos the same way as in CmdSalvar_Click, with
        ' each month index plus one and padded to two digits.
        Dim datainicio As String = combodia.Text & "/" & Format(combomes.SelectedIndex + 1, "0#") & "/" & comboano.Text.Trim
        Dim datafim As String = combodia1.Text & "/" & Format(combomes1.SelectedIndex + 1, "0#") & "/" & comboano1.Text.Trim
        ' In single-day mode both dates become the same reformatted dd/MM/yyyy value. CDate
        ' depends on CmdSalvar_Click having already run IsDate on txtdataapresentacao, which it
        ' does whenever the period option is off.
        If optdiaunico.Checked = True Then
            novoregistro.tipo = 0
            datainicio = Format(CDate(txtdataapresentacao.Text), "dd/MM/yyyy")
            datafim = datainicio
        Else
            ' In period mode start and end are validated separately, and the error marker goes on
            ' the combo for the date that failed.
            If IsDate(datainicio) = False Then
                epErro.SetError(Me.combodia, "Data Inválida!")
                FrmTelaPrincipal.StatusServidor.Text = "Data Inicial Inválida:" & datainicio
                Exit Sub
            End If
            If IsDate(datafim) = False Then
                epErro.SetError(Me.combodia1, "Data Inválida!")
                FrmTelaPrincipal.StatusServidor.Text = "Data Final Inválida:" & datafim
                Exit Sub
            End If
        End If
        ' tipo is set to 1 only here and to 0 only in single-day mode. If neither option is
        ' checked, tipo is left unset and the combo dates are used.
        If optperiodo.Checked = True Then
            novoregistro.tipo = 1
        End If
        novoregistro.datainicio = datainicio
        novoregistro.datafim = datafim
        novoregistro.marcacoesefetuadas = chkabonadia.Checked
        novoregistro.funcionariologado = FuncoesGerais.CodigoUsuarioLogado
        ' A non-numeric code label means the record was never saved. The new code is the stored
        ' maximum plus one, so a maximum of 41 gives 42.
        If IsNumeric(lblcodigo.Text) = False Then
            Dim ultimocodigo As Integer = classebuscaapresentacoes.RetornaMaiorcodigoCadastradoapresentacoes(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            ultimocodigo = ultimocodigo + 1


            ' A maximum below zero makes the new code less than one. The insert is then skipped
            ' and control falls through to the edit-status check below.
            If ultimocodigo >= 1 Then
                novoregistro.codigo = ultimocodigo
                Dim retorno As String = classebuscaapresentacoes.Gravarapresentacoe(novoregistro, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                ' Gravarapresentacoe reports success with a numeric string. Any other returned
                ' text is treated as the error message and shown as is.
                If IsNumeric(retorno) Then
                    Me.Text = "Cadastro de Justificativa - " & Txtnomefuncionario2.Text
                    lblcodigo.Text = ultimocodigo
                    LblStatus.Text = "Somente Leitura"
                    FuncoesPrincipais.TravarTxts(Me)
                    FrmTelaPrincipal.StatusServidor.Text = "Justificativa Cadastrada com Sucesso! "
                    NovocadastroApresentacao()
                    epErro.Clear()
                Else
                    FrmTelaPrincipal.StatusServidor.Text = retorno
                End If
                ' Leaving here after an insert attempt keeps the same click from also reaching the
                ' update or unlock branch.
                Exit Sub
            End If
        End If
        ' Only a record already put into edit mode is updated. Otherwise this click just switches
        ' to edit mode and unlocks the controls.
        If LblStatus.Text = "Modificando Registro" Then
            novoregistro.codigo = lblcodigo.Text
            Dim retorno As String = classebuscaapresentacoes.Atualizarapresentacoe(novoregistro, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If IsNumeric(retorno) Then
                Me.Text = "Cadastro de Justificativa - " & Txtnomefuncionario2.Text
                FrmTelaPrincipal.StatusServidor.Text = "Justificativa Alterada com Sucesso!"
                LblStatus.Text = "Somente Leitura"
                FuncoesPrincipais.TravarTxts(Me)
            Else
                FrmTelaPrincipal.StatusServidor.Text = retorno
            End If
        Else
            LblStatus.Text = "Modificando Registro"
            FuncoesPrincipais.DesTravarTxts(Me)
            txtcodfuncionario2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Saves one justification per checked row, copying the same form fields into each and taking
    ''' the employee code from the row's Text. The maximum code is read once and then increased
    ''' locally per checked row. With a maximum of 41 and three checked rows, the new codes are 42,
    ''' 43 and 44.
    ''' </summary>
    Private Sub SalvarRegistroJustificativaFuncionariosSelecionados(listafuncionariosselecionados As ListView)
        epErro.Clear()
        Dim contadorleituracodigo As Integer = classebuscaapresentacoes.RetornaMaiorcodigoCadastradoapresentacoes(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        contadorleituracodigo = contadorleituracodigo + 1


        ' Unchecked rows are skipped. If no row is checked, nothing is written and the form is
        ' kept without the success message below.
        For x = 0 To listafuncionariosselecionados.Items.Count - 1
            Dim listaatual As New ListViewItem
            listaatual = listafuncionariosselecionados.Items(x)
            If listaatual.Checked = True Then
                Dim novoregistro As New zalratec.Dadosapresentacoes.apresentacoesObj
                ' The row's Text is its first column, which is taken as the employee code.
                novoregistro.codfuncionario = listaatual.Text
                novoregistro.datacadastro = Lbldatacadastro.Text.Trim
                novoregistro.datacadastro = Lbldatacadastro.Text
                novoregistro.descricao = Txtmotivo.Text
                novoregistro.motivoopcao = combomotivoopcao.Text
                If optopcaoatestado6.Checked = True Then novoregistro.opcaotipo = 6
                If optopcaoatestado7.Checked = True Then novoregistro.opcaotipo = 7
                If optopcaoatestado9.Checked = True Then novoregistro.opcaotipo = 9
                If optopcaoatestado10.Checked = True Then novoregistro.opcaotipo = 10
                If optopcaoatestado8.Checked = True Then novoregistro.opcaotipo = 8
                ' The dates are the same for every row, so a bad date stops the loop at the first
                ' checked row, before any record has been written.
                Dim datainicio As String = combodia.Text & "/" & Format(combomes.SelectedIndex + 1, "0#") & "/" & comboano.Text.Trim
                Dim datafim As String = combodia1.Text & "/" & Format(combomes1.SelectedIndex + 1, "0#") & "/" & comboano1.Text.Trim
                If optdiaunico.Checked = True Then
                    novoregistro.tipo = 0
                    datainicio = Format(CDate(txtdataapresentacao.Text), "dd/MM/yyyy")
                    datafim = datainicio
                Else
                    If IsDate(datainicio) = False Then
                        epErro.SetError(Me.combodia, "Data Inválida!")
                        FrmTelaPrincipal.StatusServidor.Text = "Data Inicial Inválida:" & datainicio
                        Exit Sub
                    End If
                    If IsDate(datafim) = False Then
                        epErro.SetError(Me.combodia1, "Data Inválida!")
                        FrmTelaPrincipal.StatusServidor.Text = "Data Final Inválida:" & datafim
                        Exit Sub
                    End If
                End If
                If optperiodo.Checked = True Then
                    novoregistro.tipo = 1
                End If
                novoregistro.datainicio = datainicio
                novoregistro.datafim = datafim
                novoregistro.marcacoesefetuadas = chkabonadia.Checked
                novoregistro.funcionariologado = FuncoesGerais.CodigoUsuarioLogado
                If contadorleituracodigo >= 1 Then
                    novoregistro.codigo = contadorleituracodigo
                    Dim retorno As String = classebuscaapresentacoes.Gravarapresentacoe(novoregistro, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                    ' A failed insert stops the loop. Rows already written stay saved, and the
                    ' remaining checked rows are not processed.
                    If IsNumeric(retorno) Then
                        Me.Text = "Cadastro de Justificativa - " & Txtnomefuncionario2.Text
                        lblcodigo.Text = contadorleituracodigo
                        LblStatus.Text = "Somente Leitura"
                        FuncoesPrincipais.TravarTxts(Me)
                        FrmTelaPrincipal.StatusServidor.Text = "Justificativa Cadastrada com Sucesso! "
                        epErro.Clear()
                    Else
                        FrmTelaPrincipal.StatusServidor.Text = retorno
                        Exit Sub
                    End If
                End If
                ' The counter moves on only for checked rows, so codes stay consecutive across
                ' gaps in the list.
                contadorleituracodigo = contadorleituracodigo + 1
            End If
        Next
        ' The checked count is read after the loop, so the form reset and success message happen
        ' only when at least one row was checked.
        If listafuncionariosselecionados.CheckedItems.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Selecione ao menos um Funcionário na lista"
            Exit Sub
        End If
        NovocadastroApresentacao()
        FrmTelaPrincipal.StatusServidor.Text = "Justificativas para Funcionários Selecionados Realizadas com Sucesso! "
    End Sub

    ''' <summary>
    ''' Unlocks the form and sets the status text that makes the next save an update instead of an
    ''' insert.
    ''' </summary>
    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        epErro.Clear()
        LblStatus.Text = "Modificando Registro"
        FuncoesPrincipais.DesTravarTxts(Me)
        txtcodfuncionario2.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the shown justification after confirmation. An unsaved record, meaning a non-numeric
    ''' code, is refused and the registration frame is shown so the error marker is visible.
    ''' </summary>
    Private Sub CmdExcluir_Click(sender As Object, e As EventArgs) Handles CmdExcluir.Click
        epErro.Clear()
        If IsNumeric(lblcodigo.Text) = False Then
            framelocalizaapresentacao.Visible = False
            framecadastroapresentacoes.Visible = True
            epErro.SetError(Me.lblcodigo, "Não é possível excluir novo cadastro!")
            Exit Sub
        End If
        LblStatus.Text = FuncoesGerais.Mudastatustoolbox(3)
        ' Declining the prompt puts the toolbox status back with Mudastatustoolbox(0). If
        ' Excluirapresentacoe returns False, nothing is reported and the form stays as it was.
        If MsgBox("Deseja Realmente Excluir a Justificativa " & lblcodigo.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, FuncoesGerais.nomeaplicativo) = MsgBoxResult.No Then
            LblStatus.Text = FuncoesGerais.Mudastatustoolbox(0)
            Exit Sub
        Else
            If classebuscaapresentacoes.Excluirapresentacoe(CInt(lblcodigo.Text), FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Apresentação Excluída com Sucesso!"
                NovocadastroApresentacao()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves to the next stored justification. AvancarRegistro works out the code that follows the
    ''' current one within the full list of stored codes.
    ''' </summary>
    Private Sub Cmdavancaapresentacao_Click(sender As Object, e As EventArgs) Handles Cmdavancaapresentacao.Click
        Dim valor As String = lblcodigo.Text
        Dim controle_ As String = valor
        Dim listacodigos As New List(Of String)
        listacodigos = classebuscaapresentacoes.Retornalistadecodigoscadastradosapresentacoes(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)

        valor = FuncoesPrincipais.AvancarRegistro(listacodigos, valor)
        ' A list holding one non-numeric entry is an error signal. "NAOENCONTRADO" means there are
        ' no records, and any other text is shown as the message.
        If listacodigos.Count = 1 AndAlso IsNumeric(listacodigos(0)) = False Then
            If listacodigos(0) = "NAOENCONTRADO" Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
            Else
                FrmTelaPrincipal.StatusServidor.Text = listacodigos(0)
            End If
            Exit Sub
        Else
            CarregadadosJustificativa(Int(valor))
        End If
        ' If the code did not change there is no next record. The same record has still been
        ' reloaded above before the message is shown.
        If controle_ = valor Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Inserts up to four manual clock marks for the employee and date on the inclusion frame. The
    ''' first time is required. The other three are validated only when their first character is a
    ''' digit, so a blank masked field such as "__:__" passes.
    ''' </summary>
    Private Sub cmdincluir_Click(sender As Object, e As EventArgs) Handles cmdincluir.Click
        epErro.Clear()
        If IsDate(txthoraincluir.Text) = False Then
            epErro.SetError(Me.txthoraincluir, "Digite um Valor de Hora Válido")
            txthoraincluir.Focus()
            Exit Sub
        End If
        If IsNumeric(Mid(txthoraincluir02.Text, 1, 1)) = True Then
            If IsDate(txthoraincluir02.Text) = False Then
                epErro.SetError(Me.txthoraincluir02, "Digite um Valor de Hora Válido")
                txthoraincluir02.Focus()
                Exit Sub
            End If
        End If
        If IsNumeric(Mid(Txthoraincluir3.Text, 1, 1)) = True Then
            If IsDate(Txthoraincluir3.Text) = False Then
                epErro.SetError(Me.Txthoraincluir3, "Digite um Valor de Hora Válido")
                Txthoraincluir3.Focus()
                Exit Sub
            End If
        End If
        If IsNumeric(Mid(Txthoraincluir4.Text, 1, 1)) = True Then
            If IsDate(Txthoraincluir4.Text) = False Then
                epErro.SetError(Me.Txthoraincluir4, "Digite um Valor de Hora Válido")
                Txthoraincluir4.Focus()
                Exit Sub
            End If
        End If


        ' A blank reason is replaced by a default text, which then also goes into the operator
        ' string as "user code:reason".
        If combootivoinclui.Text.Trim = "" Then
            combootivoinclui.Text = "Motivo não informado"
        End If
        Dim motivoinclusao As String = combootivoinclui.Text
        Dim datamarcacao As String = lbldata.Text
        Dim horamarcacao As String = txthoraincluir.Text
        Dim codigofuncionariomarcacao As String = txtcodfuncionario.Text
        If MsgBox("Deseja Realmente Incluir a Marcação Abaixo?" & vbCr & "Funcionário: " & codigofuncionariomarcacao & " - " & txtnomefuncionario.Text & vbCr & "Data: " & lbldata.Text & vbCr & "Hora: " & horamarcacao, MsgBoxStyle.YesNo + MsgBoxStyle.Question, FuncoesGerais.nomeaplicativo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim operador As String = FuncoesGerais.CodigoUsuarioLogado & ":" & combootivoinclui.Text
        ' Seconds are appended to the hh:mm entry, so "08:15" becomes "08:15:00" on the date from
        ' lbldata. The duplicate check below looks only at this first time.
        Dim datahora As DateTime = CDate(datamarcacao & " " & horamarcacao & ":00")

        If classebuscainseridos.verificasemarcacaoinseridosexiste(codigofuncionariomarcacao, datahora, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then
            If MsgBox("ATENÇÃO: Já existe marcação para este funcionário os dados abaixo:" & vbCr & "Data: " & lbldata.Text & vbCr & "Hora: " & horamarcacao & vbCr & "Deseja continuar a Inclusão Mesmo Assim?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, FuncoesGerais.nomeaplicativo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Dim contadorcodigoinseridos As Integer = classebuscainseridos.RetornaMaiorcodigoCadastradoinseridos(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        contadorcodigoinseridos = contadorcodigoinseridos + 1
        ' The optional times are written only if this first insert succeeds. If it fails, an error
        ' box is shown and nothing else is written.
        If New zalratec.Dadosinseridos().GravarPontoInserido(1, datamarcacao, horamarcacao, contadorcodigoinseridos, codigofuncionariomarcacao, operador, 4, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then

            ' A field counts as filled only if text remains after removing colons and it is not
            ' ":" or "__:__". The explicit "__:__" test is needed because removing colons from it
            ' still leaves underscores.
            If txthoraincluir02.Text.Trim.Replace(":", "").Trim <> "" And txthoraincluir02.Text.Trim <> "" And txthoraincluir02.Text <> ":" And txthoraincluir02.Text <> "__:__" Then
                ' The maximum code is read again before each extra insert instead of being
                ' increased locally. Each field sets the status text in turn, so the message left
                ' showing is the one from the fourth field's branch.
                contadorcodigoinseridos = classebuscainseridos.RetornaMaiorcodigoCadastradoinseridos(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                contadorcodigoinseridos = contadorcodigoinseridos + 1
                horamarcacao = txthoraincluir02.Text
                If New zalratec.Dadosinseridos().GravarPontoInserido(1, datamarcacao, horamarcacao, contadorcodigoinseridos, codigofuncionariomarcacao, operador, 4, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then
                    FrmTelaPrincipal.StatusServidor.Text = "Marcações Incluídas com Sucesso!"
                End If
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Marcação Incluída com Sucesso!"
            End If
            If Txthoraincluir3.Text.Trim.Replace(":", "").Trim <> "" And Txthoraincluir3.Text.Trim <> "" And Txthoraincluir3.Text <> ":" And Txthoraincluir3.Text <> "__:__" Then
                contadorcodigoinseridos = classebuscainseridos.RetornaMaiorcodigoCadastradoinseridos(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                contadorcodigoinseridos = contadorcodigoinseridos + 1
                horamarcacao = Txthoraincluir3.Text
                If New zalratec.Dadosinseridos().GravarPontoInserido(1, datamarcacao, horamarcacao, contadorcodigoinseridos, codigofuncionariomarcacao, operador, 4, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then
                    FrmTelaPrincipal.StatusServidor.Text = "Marcações Incluídas com Sucesso!"
                End If
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Marcação Incluída com Sucesso!"
            End If
            If Txthoraincluir4.Text.Trim.Replace(":", "").Trim <> "" And Txthoraincluir4.Text.Trim <> "" And Txthoraincluir4.Text <> ":" And Txthoraincluir4.Text <> "__:__" Then
                contadorcodigoinseridos = classebuscainseridos.RetornaMaiorcodigoCadastradoinseridos(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                contadorcodigoinseridos = contadorcodigoinseridos + 1
                horamarcacao = Txthoraincluir4.Text
                If New zalratec.Dadosinseridos().GravarPontoInserido(1, datamarcacao, horamarcacao, contadorcodigoinseridos, codigofuncionariomarcacao, operador, 4, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then
                    FrmTelaPrincipal.StatusServidor.Text = "Marcações Incluídas com Sucesso!"
                End If
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Marcação Incluída com Sucesso!"
            End If
            ' The typed reason is restored and the main adjustment view shown again, then
            ' carregamarcacoesvalidasegeral(False) reloads the marks so the new ones appear.
            combootivoinclui.Text = motivoinclusao
            frameincluimarcacao.Visible = False
            frameajusteprincipal.Visible = True
            listamarcacoes.Visible = True
            framemarcacoesvalidas.Visible = False
            carregamarcacoesvalidasegeral(False)
        Else
            MsgBox("Erro Ao Incluir Marcação!", MsgBoxStyle.Exclamation, FuncoesGerais.nomeaplicativo)
        End If
    End Sub

    ''' <summary>
    ''' Leaves the inclusion frame without writing anything.
    ''' </summary>
    Private Sub cmdvoltainclui_Click(sender As Object, e As EventArgs) Handles cmdvoltainclui.Click
        frameincluimarcacao.Visible = False
        frameajusteprincipal.Visible = True
    End Sub

    Private Sub listamarcacoes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listamarcacoes.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Flags a clock mark as disregarded once permission 15 is granted. The time comes from the
    ''' selected list row, or from the free-text box once cmdmanual has made it visible. A reason is
    ''' required, and a mark already disregarded is refused before the confirmation prompt.
    ''' </summary>
    Private Sub cmddesconsideraponto_Click(sender As Object, e As EventArgs) Handles cmddesconsideraponto.Click
        epErro.Clear()
        If FuncoesGerais.verificaseusuariotempermissao(15) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If
        Dim horamarcacao As String
        If txtdesconsidera.Visible = False Then
            If listadesconsiderar.SelectedItems.Count = 0 Then
                epErro.SetError(Me.listadesconsiderar, "Selecione Marcação a ser Desconsiderada na lista")
                Exit Sub
            Else
                ' Only the first selected row is used, and its second column holds the time.
                horamarcacao = listadesconsiderar.SelectedItems(0).SubItems(1).Text
            End If
        Else
            horamarcacao = txtdesconsidera.Text
        End If
        If combomotivodesconsidera.Text.Trim = "" Then
            epErro.SetError(Me.combomotivodesconsidera, "Digite o Motivo pelo qual deseja DESCONSIDERAR a Marcação")
            combomotivodesconsidera.Focus()
            Exit Sub
        End If
        Dim datamarcacao As String = lbldata.Text
        Dim codigofuncionariomarcacao As String = txtcodfuncionario.Text
        ' The time is built into a full date and time the same way as for inclusions, by appending
        ' ":00" to the hh:mm text. This value is used only for the already-disregarded check.
        Dim datahora As DateTime = CDate(datamarcacao & " " & horamarcacao & ":00")
        Dim motivodesconsideracao As String
        If classebuscadesconsiderados.verificasedataehoraforamdesconsiderados(codigofuncionariomarcacao, datahora, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then
            MsgBox("Esta Marcação ja Foi Desconsiderada!" & vbCr & "Data: " & datamarcacao & " Hora: " & horamarcacao, MsgBoxStyle.Information, FuncoesGerais.nomeaplicativo)
            Exit Sub
        End If
        If MsgBox("Deseja Realmente Desconsiderar a Marcação Abaixo?" & vbCr & "Funcionário: " & txtcodfuncionario.Text & " - " & txtnomefuncionario.Text & vbCr & "Data: " & lbldata.Text & vbCr & "Hora: " & horamarcacao, MsgBoxStyle.YesNo + MsgBoxStyle.Question, FuncoesGerais.nomeaplicativo) = MsgBoxResult.No Then
            Exit Sub
        End If
        motivodesconsideracao = combomotivodesconsidera.Text
        ' As with the other tables, the new code is the stored maximum plus one, read just before
        ' the write.
        Dim contadorcodigodesconsiderados As Integer = classebuscadesconsiderados.RetornaMaiorcodigoCadastradodesconsiderados(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        contadorcodigodesconsiderados = contadorcodigodesconsiderados + 1
        If classebuscadesconsiderados.GravarPontodesconsiderado(1, datamarcacao, horamarcacao, contadorcodigodesconsiderados, codigofuncionariomarcacao, motivodesconsideracao, 1, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = True Then
            MsgBox("Marcação Desconsiderada com Sucesso!", MsgBoxStyle.Information, FuncoesGerais.nomeaplicativo)
            framedesconsidera.Visible = False
            frameajusteprincipal.Visible = True
            listamarcacoes.Visible = True
            framemarcacoesvalidas.Visible = False
        Else
            MsgBox("Erro Ao Desconsiderar Marcação!", MsgBoxStyle.Exclamation, FuncoesGerais.nomeaplicativo)
        End If
    End Sub

    ''' <summary>
    ''' Switches the disregard source from the list to manual time entry. From then on,
    ''' cmddesconsideraponto reads txtdesconsidera because it is visible.
    ''' </summary>
    Private Sub cmdmanual_Click(sender As Object, e As EventArgs) Handles cmdmanual.Click
        listadesconsiderar.Visible = False
        txtdesconsidera.Visible = True
        txtdesconsidera.Focus()
    End Sub

    ''' <summary>
    ''' Leaves the disregard frame without writing anything.
    ''' </summary>
    Private Sub cmdvoltadesconsidera_Click(sender As Object, e As EventArgs) Handles cmdvoltadesconsidera.Click
        framedesconsidera.Visible = False
        frameajusteprincipal.Visible = True
    End Sub

    ''' <summary>
    ''' Fills each tab's combos the first time the tab is opened. Tab 0 reloads companies when its
    ''' combo holds exactly one item, and tab 1 fills both reason combos from subcadastro 17.
    ''' </summary>
    Private Sub TabFerramentas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabFerramentas.SelectedIndexChanged
        Select Case TabFerramentas.SelectedIndex
            Case 0
                If comboempresas2.Items.Count = 1 Then
                    FuncoesGerais.CarregaComboEmpresas(comboempresas2)
                End If
            Case 1

                txtcodfuncionario.Focus()
                If combootivoinclui.Items.Count = 0 Then
                    FuncoesGerais.Preenchecombosubcadastros(17, combootivoinclui, False, False)
                End If
                If combomotivodesconsidera.Items.Count = 0 Then
                    FuncoesGerais.Preenchecombosubcadastros(17, combomotivodesconsidera, False, False)
                End If
            Case 2
                ' Tab 2 loads subcadastro 11. If that leaves the combo empty, "Outros Motivos" is
                ' added so a justification always has a reason to pick.
                If combomotivoopcao.Items.Count = 0 Then
                    FuncoesGerais.Preenchecombosubcadastros(11, combomotivoopcao, False, False)
                    If combomotivoopcao.Items.Count = 0 Then
                        combomotivoopcao.Items.Add("Outros Motivos")
                    End If
                End If
            Case 3
                Txtcodfuncionario3.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Hides the main adjustment frame and opens the CarbonFind2 search panel in its place.
    ''' </summary>
    Private Sub cmdbusca_Click(sender As Object, e As EventArgs) Handles cmdbusca.Click
        frameajusteprincipal.Visible = False
        CarbonFind2.IniciaCarbonFind(5, True, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, 1)
        CarbonFind2.Visible = True
    End Sub
End Class
