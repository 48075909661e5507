' Drives the work-schedule form's startup, tab selection and its vacation-period records: browsing
' stored vacation codes, starting new entries, and saving single, replacing or collective periods.
' On load every calendar is set to today, but a period label is filled only while it still holds
' the 00/00/0000 placeholder, so values placed before load are kept. JanelaControledeCargaHoraria
' picks the tab and window title from its tipo argument. The lblcodigoferias label is the shared
' state: a numeric value marks a loaded record that navigation starts from and that saving
' replaces, while any other text sends saving down the insert path.
Partial Public Class FrmCadCargaHoraria
    Inherits System.Windows.Forms.Form

    Private Sub FrmCadCargaHoraria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Carregaopcoesiniciais()
    End Sub
    Private Sub Carregaopcoesiniciais()
        calendario.SelectDate(Now)
        calendario2.SelectDate(Now)
        ' The 00/00/0000 check is what lets a period already written into the label before load
        ' survive; only the placeholder is replaced with today.
        If lblperiodoinicialferias.Text = "00/00/0000" Then
            calendarioinicial.SelectDate(Now)
            lblperiodoinicialferias.Text = Format(Now, "dd/MM/yyyy")
        End If
        If lblperiodofinalferias.Text = "00/00/0000" Then
            calendariofinal.SelectDate(Now)
            lblperiodofinalferias.Text = Format(Now, "dd/MM/yyyy")
        End If

        lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")
        lbldatacadastroferias.Text = Format(Now, "dd/MM/yyyy")
        carregacombosperiodo()
    End Sub
    Public Sub JanelaControledeCargaHoraria(tipo As Integer)
        ' tipo doubles as the tab index, so 0 to 4 must match the tab order of TabFerramentas;
        ' other values only move the tab and leave the title unchanged.
        TabFerramentas.SelectedIndex = tipo
        Select Case tipo
            Case 0
                Me.Text = "Escala Mensal de Horários"
                txtnome.Focus()
            Case 1
                Me.Text = "Cadastro de Turnos"
            Case 2
                Me.Text = "Cadastro de Feriados"
                calendario2.SelectDate(Now)
                txtferiado.Focus()
            Case 3
                ' A loaded leave keeps its own period.
                If IsNumeric(lblcodigoferias.Text) Then Exit Select
                ' A new leave defaults to a one-month span: opened on 15/03, the start label shows
                ' 15/03 and the end label and calendar show 15/04.
                Me.Text = "Cadastro de Férias"
                calendarioinicial.SelectDate(Now)
                lblperiodoinicialferias.Text = Format(Now, "dd/MM/yyyy")
                lblperiodofinalferias.Text = Format(Now.AddMonths(1), "dd/MM/yyyy")
                calendariofinal.SelectDate(Now.AddMonths(1))
                lbldatacadastroferias.Text = Format(Now, "dd/MM/yyyy")
                txtcodfuncionario.Focus()
            Case 4
                Me.Text = "Intervalos Pré-assinalados"
        End Select
    End Sub


#Region "Funcoes do Cadastro de Férias"


    Private Sub CmdNovo_Click(sender As Object, e As EventArgs) Handles CmdNovo.Click
        Call Novocadastrocargahoraria()
    End Sub
    Private Sub Novocadastrocargahoraria()
        lblcodigo.Text = "Novo Cadastro"
        calendario.ResetDateInfo()
        Dim cont As Integer
        ' Slots 1 to 31 cover every possible day of the month; each one is reset to XXXX for the
        ' new schedule.
        For cont = 1 To 31
            dadosdias(cont) = "XXXX"
        Next
        txtnome.Text = ""
        txtnome.Focus()
        FrmTelaPrincipal.StatusServidor.Text = "Novo Cadastro de Carga Horária"
        Call CarregaListaCH(listach)
        Call DesTravarTxts(Me)
        framemescarga.Visible = False
        framecomandos.Visible = False
        txtnome.Focus()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Call Novoregistroferias()
    End Sub
    Private Sub Novoregistroferias()
        lblcodigoferias.Text = "Novo Registro"
        lbldatacadastroferias.Text = Format(Now, "dd/MM/yyyy")
        Call Limpar(Me)
        DesTravarTxts(Me)
        txtcodfuncionario.Focus()
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim codatual, codant As String
        codatual = lblcodigoferias.Text
        codant = codatual
        Dim Lista As New List(Of String)
        Lista = classebuscaferias.Retornalistadecodigoscadastradosferias(ConexaoClienteCNPJ, tipobasedados, ConexaoClienteCrypt)
        ' A single non-numeric entry is a status rather than a code: NAOENCONTRADO means nothing
        ' is stored, and any other text is shown as given on the status bar.
        If Lista.Count = 1 Then
            If Not IsNumeric(Lista(0)) Then
                If Lista(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                    Exit Sub
                Else
                    FrmTelaPrincipal.StatusServidor.Text = Lista(0)
                    Exit Sub
                End If
            End If
        End If
        ' VoltarRegistro walks back from the current code through the list; if the returned code
        ' equals the one shown before, no earlier record exists and the status reports the first
        ' record.
        codatual = VoltarRegistro(Lista, codatual)
        Call Carregadadosferias(Int(codatual))
        If codant = codatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim codatual, codant As String
        codatual = lblcodigoferias.Text
        codant = codatual
        Dim Lista As New List(Of String)
        Lista = classebuscaferias.Retornalistadecodigoscadastradosferias(ConexaoClienteCNPJ, tipobasedados, ConexaoClienteCrypt)
        If Lista.Count = 1 Then
            If Not IsNumeric(Lista(0)) Then
                If Lista(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                    Exit Sub
                Else
                    FrmTelaPrincipal.StatusServidor.Text = Lista(0)
                    Exit Sub
                End If
            End If
        End If
        ' AvancarRegistro moves forward from the current code; an unchanged code means the end of
        ' the list was reached.
        codatual = AvancarRegistro(Lista, codatual)
        Call Carregadadosferias(Int(codatual))
        If codant = codatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        FrmTelaPrincipal.ChamJanelaLocalizacao(31, Me, 0, False)
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles CmdSalvaFerias.Click
        ' Permission 13 gates every save, whether insert, collective or replacement.
        If verificaseusuariotempermissao(13) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If
        ' Collective vacations skip the employee-code check, because the employees come from the
        ' list rather than the text box.
        If classebuscafuncionarios.verificasecodigofuncionariosexiste(txtcodfuncionario.Text, tipobasedados, ConexaoClienteCrypt) = False And Optferiascoletivas.Checked = False Then
            MsgBox("Selecione um Funcionário Válido para Adicionar o Período de Férias", MsgBoxStyle.Information, nomeaplicativo)
            txtcodfuncionario.Focus()
            Exit Sub
        End If


        Dim dataini, datafin As String
        If calendarioinicial.SelectedDates.Count > 0 Then
            dataini = calendarioinicial.SelectedDates(0).Date
        Else
            MsgBox("Selecione uma data no Calendário ao Lado!", MsgBoxStyle.Information, nomeaplicativo)
            epErro.SetError(calendarioinicial, "Selecione a Data Inicial das férias!")
            Exit Sub
        End If

        If calendariofinal.SelectedDates.Count > 0 Then
            datafin = calendariofinal.SelectedDates(0).Date
        Else
            MsgBox("Selecione uma data no Calendário ao Lado!", MsgBoxStyle.Information, nomeaplicativo)
            epErro.SetError(calendariofinal, "Selecione a Data final das férias!")
            Exit Sub
        End If
        Dim info As String = ""
        ' A non-numeric code label means no stored record is loaded, so this is an insert; a
        ' numeric one leads to the replacement branch below.
        If Not IsNumeric(lblcodigoferias.Text) Then 'Inserindo Novo Período de Férias
            If Optferiascoletivas.Checked Then 'isso aqui só será disparado se for um novo periodo de férias!
                If MsgBox("Foi selecionada a opção ""FÉRIAS COLETIVAS""!" & Chr(13) & "Esta operação irá cadastrar o período selecionado para TODOS OS FUNCIONÁRIOS SELECIONADOS" & Chr(13) & "Deseja continuar com a operação?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Dim listeritem As New ListBox
                    ' With an empty list, all employees are loaded and all are checked, so a
                    ' collective save with no prior selection covers everyone.
                    If listafuncionarios.Items.Count = 0 Then
                        Call CarregaListaFuncionarios(listafuncionarios, "", "")
                        For i = 0 To listafuncionarios.Items.Count - 1
                            listafuncionarios.Items.Item(i).Checked = True
                        Next
                    End If
                    Dim contador As Integer
                    For contador = 0 To listafuncionarios.Items.Count - 1
                        If listafuncionarios.Items.Item(contador).Checked = True Then
                            Dim codfuncao As String = listafuncionarios.Items.Item(contador).Text
                            ' The item at index 0 passes the label text as its code; every later
                            ' item asks again for the highest stored code plus one before its
                            ' save.
                            If contador > 0 Then
                                info = classebuscaferias.RetornaMaiorcodigoCadastradoferias(tipobasedados, ConexaoClienteCrypt) + 1
                            Else
                                info = lblcodigoferias.Text.Trim
                            End If
                            ' With chkescolhesetor ticked, only employees whose third column
                            ' matches the chosen sector, both sides trimmed, are saved; otherwise
                            ' each checked employee is saved.
                            If chkescolhesetor.Checked = False Then
                                Call Gravarferia(1, dataini, datafin, codfuncao, False, info)
                            Else
                                If listafuncionarios.Items.Item(contador).SubItems.Item(2).Text.Trim = combosetor.Text.Trim Then
                                    Call Gravarferia(1, dataini, datafin, codfuncao, False, info)
                                End If
                            End If
                        End If
                    Next
                    MsgBox("Período de Férias Coletivas Gravado com Sucesso!", MsgBoxStyle.Information, nomeaplicativo)
                    ' info holds the code from the last item processed; it is handed with tab 3 to
                    ' the main form before this instance closes.
                    FrmTelaPrincipal.JanelaControleCargaHoraria(info, 3, "")
                    Me.Close()
                End If
            Else
                ' A single insert sends 1 and True to Gravarferia, where the collective loop sends
                ' 1 and False.
                Call Gravarferia(1, dataini, datafin, txtcodfuncionario.Text, True, lblcodigoferias.Text.Trim)
            End If
        Else 'Possivel Alteração
            If MsgBox("Deseja Substituir o Período de Férias previamente cadastrado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then
                Exit Sub
            Else
                ' Replacing passes 0 as the first argument and keeps the loaded numeric code,
                ' after the user confirms the overwrite.
                Call Gravarferia(0, dataini, datafin, txtcodfuncionario.Text, True, lblcodigoferias.Text.Trim)
            End If


        End If

    End Sub

#End Region

End Class
