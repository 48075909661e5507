' Event handlers for a time-tracking tools form, covering two areas: the punch list of one
' employee's day (deleting or reconsidering a punch, resending its confirmation, printing an
' adjustment justification) and the register of justification presentations (new record, stepping
' back, loading into the screen, field toggles). The punch handlers read the selected row of
' listamarcacoes together with lbldata and txtcodfuncionario. Every data call is given the shared
' FuncoesGerais.tipobasedados and FuncoesGerais.ConexaoClienteCrypt. Loading a record runs from
' CarregadadosJustificativa, which checks the result list for status markers, into
' PreenchedadosJustificativa, which fills the period combos on demand and leaves the screen locked
' as read-only. Outcomes are reported on the main form's StatusServidor label or in message boxes.
Imports zalratec
Partial Public Class FrmFerramentasdoPonto
    Inherits Form

    ''' <summary>
    ''' Deletes or reconsiders the selected punch. The checks run in a fixed order (permission,
    ''' selection, verificacoesiniciais), and any failure exits before a row cell is read. The
    ''' origin code in column 3 then decides whether deletion is allowed at all.
    ''' </summary>
    Private Sub cmdexcluiselecionado_Click(sender As Object, e As EventArgs) Handles cmdexcluiselecionado.Click
        ' The date is captured before any dialog so that every prompt below shows the day being
        ' edited.
        Dim olddata As String
        olddata = lbldata.Text
        If FuncoesGerais.verificaseusuariotempermissao(15) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Exit Sub
        End If
        If listamarcacoes.SelectedItems.Count = 0 Then
            epErro.SetError(listamarcacoes, "Selecione um Horário na Lista")
            Exit Sub
        End If
        If verificacoesiniciais() = False Then
            Exit Sub
        End If

        Dim CodigoTemp As String
        Dim origem As String
        Dim TextoOrigem As String
        ' Row layout relied on here: column 1 is the time, column 3 the origin type code and
        ' column 4 the record code passed to the delete calls.
        CodigoTemp = listamarcacoes.SelectedItems.Item(0).SubItems.Item(4).Text
        Dim hora As String
        Dim tipodaentrada As String
        hora = listamarcacoes.SelectedItems.Item(0).SubItems.Item(1).Text
        tipodaentrada = listamarcacoes.SelectedItems.Item(0).SubItems.Item(3).Text
        Dim x As New ListViewItem

        x = listamarcacoes.SelectedItems.Item(0)

        ' A red background with white text marks a punch that was disregarded. Answering Yes
        ' removes the disregard record and reloads the lists. If that removal returns False,
        ' control falls through to the origin checks below as an ordinary punch.
        If x.BackColor = Color.Red And x.ForeColor = Color.White Then
            If MsgBox("Esta marcação foi desconsiderada!" & vbCr &
                      "Deseja RECONSIDERAR a marcação selecionada?" & vbCr &
        "Data: " & olddata & vbCr &
        "Hora: " & hora, vbYesNo + vbQuestion, FuncoesGerais.nomeaplicativo) = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim m As New zalratec.Dadosdesconsiderados
            Dim excluirregistrodesconsiderado As Boolean
            excluirregistrodesconsiderado = m.Excluirdesconsiderado(CodigoTemp, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If excluirregistrodesconsiderado = True Then
                framemarcacoesvalidas.Visible = False
                My.Forms.FrmTelaPrincipal.StatusServidor.Text = "Marcação Desconsiderada Excluída com Sucesso!"
                carregamarcacoesvalidasegeral(False)
                Exit Sub
            End If
        End If
        ' Origin codes 1, 2, 3, 6, 7, 8, 9, 11 and 12 and 13 are refused with a message. Only 4
        ' and 5 get a named origin. Any other code, 10 included, reaches Case Else and is shown as
        ' "Desconhecido" in the confirmation.
        Select Case tipodaentrada

            Case "1"
                MsgBox("A Origem desta Marcação é Considerada ""ORIGINAL"" !" & vbCr &
                "Realizada pelo Funcionário Através de Código de Barras." & vbCr &
                "NÃO será possível sua EXCLUSÃO!" & vbCr &
                "Portaria 373/2011 MTE" & vbCr &
                "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "2"
                MsgBox("A Origem desta Marcação é Considerada ""ORIGINAL"" !" & vbCr &
              "Realizada pelo Funcionário Através de Leitura Biométrica." & vbCr &
              "NÃO será possível sua EXCLUSÃO!" & vbCr &
              "Portaria 373/2011 MTE" & vbCr &
              "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "3"
                MsgBox("Esta Marcação foi realizada a partir do REP!" & vbCr &
                 "NÃO será possível sua EXCLUSÃO!" & vbCr &
                 "Portaria 1510/2009 MTE" & vbCr &
                "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "4"
                TextoOrigem = "Ponto Inserido Manualmente"
            Case "5"
                TextoOrigem = "Ponto Desconsiderado Manualmente"
            Case "6"
                MsgBox("Esta Marcação Pertence ao Intervalo Pré-Assinalado Selecionado para este Funcionário!" & vbCr &
                "NÃO será possível sua EXCLUSÃO!" & vbCr &
                "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "7"
                MsgBox("A Origem desta Marcação é Considerada ""ORIGINAL"" !" & vbCr &
                       "Realizada pelo Funcionário Através de Código de Barras no modo OFFLINE." & vbCr &
                       "NÃO será possível sua EXCLUSÃO!" & vbCr &
                       "Portaria 373/2011 MTE" & vbCr &
                       "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "8"
                MsgBox("A Origem desta Marcação é Considerada ""ORIGINAL"" !" & vbCr &
                       "Realizada pelo Funcionário Através de Leitura Biométrica no modo OFFLINE." & vbCr &
                       "NÃO será possível sua EXCLUSÃO!" & vbCr &
                       "Portaria 373/2011 MTE" & vbCr &
                       "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "9"
                MsgBox("A Origem desta Marcação é Considerada ""ORIGINAL"" !" & vbCr &
                       "Realizada pelo Funcionário Através de Dispositivo Móvel" & vbCr &
                       "NÃO será possível sua EXCLUSÃO!" & vbCr &
                       "Portaria 373/2011 MTE" & vbCr &
                       "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "11"
                MsgBox("Esta Marcação foi realizada a partir do REP em Tempo Real!" & vbCr &
                        "NÃO será possível sua EXCLUSÃO!" & vbCr &
                       "Portaria 1510/2009 MTE" & vbCr &
                       "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "12"
                MsgBox("Esta Marcação foi realizada a partir de Código de Barras/Digitação!" & vbCr &
                        "NÃO será possível sua EXCLUSÃO!" & vbCr &
                       "Portaria 1510/2009 MTE" & vbCr &
                       "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub
            Case "13"
                MsgBox("Esta Marcação foi realizada a partir do Cartão de Proximidade!" & vbCr &
                        "NÃO será possível sua EXCLUSÃO!" & vbCr &
                       "Portaria 1510/2009 MTE" & vbCr &
                       "OPERAÇÃO CANCELADA!", vbInformation, FuncoesGerais.nomeaplicativo)
                Exit Sub

            Case Else
                TextoOrigem = "Desconhecido"
        End Select


        ' A second confirmation is asked for every origin that was not refused above.
        If MsgBox("Deseja realmente EXCLUIR a Marcação abaixo?" & vbCr &
                "Origem: " & TextoOrigem & vbCr &
        "Data: " & olddata & vbCr &
        "Hora: " & hora, vbYesNo + vbQuestion, FuncoesGerais.nomeaplicativo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Codes 4 and 10 are both stored as inserted entries, so they share one delete call, and
        ' only the success message differs. When the call returns False the method leaves
        ' silently, and the frame stays visible.
        If tipodaentrada = "4" Or tipodaentrada = "10" Then
            'Marcação manual
            Dim m As New zalratec.Dadosinseridos
            Dim excluirregistroEntrada As Boolean
            excluirregistroEntrada = m.Excluirinserido(CodigoTemp, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If excluirregistroEntrada = False Then
                Exit Sub
            End If

            ' Unlike the reconsider path above, these success branches hide the valid-punch frame
            ' without calling carregamarcacoesvalidasegeral.
            framemarcacoesvalidas.Visible = False
            If tipodaentrada = "4" Then
                MsgBox("Marcação Manual Excluída com Sucesso!", vbInformation, FuncoesGerais.nomeaplicativo)
            End If
            If tipodaentrada = "10" Then
                MsgBox("Marcação via Apresentação de Justificativa Excluída com Sucesso!", vbInformation, FuncoesGerais.nomeaplicativo)
            End If
            Exit Sub
        ElseIf tipodaentrada = "5" Then
            'Marcação Desconsiderada
            Dim m As New zalratec.Dadosdesconsiderados
            Dim excluirregistroEntrada As Boolean
            excluirregistroEntrada = m.Excluirdesconsiderado(CodigoTemp, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If excluirregistroEntrada = False Then
                Exit Sub
            End If
            framemarcacoesvalidas.Visible = False
            MsgBox("Marcação Desconsiderada Excluída com Sucesso!", vbInformation, FuncoesGerais.nomeaplicativo)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Resends the confirmation for the selected punch. Column 4 must hold an integer record code,
    ''' because CInt throws on any other text.
    ''' </summary>
    Private Sub cmdreenviaconfirmacao_Click(sender As Object, e As EventArgs) Handles cmdreenviaconfirmacao.Click
        If listamarcacoes.SelectedItems.Count > 0 Then
            funcoesEnvioSMTP.Enviaremailconfimacaodeponto(CInt(listamarcacoes.SelectedItems.Item(0).SubItems.Item(4).Text), txtcodfuncionario.Text, True)
        Else
            epErro.SetError(listamarcacoes, "Selecione um horário na lista")
        End If

    End Sub

    ''' <summary>
    ''' Collects the selected punch's time and justification, plus the current employee and date,
    ''' and passes them to imprimejustificativaajuste for printing.
    ''' </summary>
    Private Sub cmdemitejustificativa_Click(sender As Object, e As EventArgs) Handles cmdemitejustificativa.Click
        epErro.Clear()

        ' Only a missing selection is checked here, so the empty Then branch is the normal path.
        If listamarcacoes.SelectedItems.Count > 0 Then
        Else
            epErro.SetError(listamarcacoes, "Selecione um Horário Válido na Lista!")
            Exit Sub
        End If

        Dim codondadonaapresentacoes As String
        codondadonaapresentacoes = listamarcacoes.SelectedItems.Item(0).SubItems.Item(2).Text
        Dim horacomdonaapresntacoes As String
        horacomdonaapresntacoes = listamarcacoes.SelectedItems.Item(0).SubItems.Item(1).Text
        Dim codfuncionariodonaapresentacoes As String
        codfuncionariodonaapresentacoes = txtcodfuncionario.Text
        Dim datadonaapresentacoes As String
        datadonaapresentacoes = lbldata.Text
        Dim justificativadonaapresentacoes As String
        justificativadonaapresentacoes = listamarcacoes.SelectedItems.Item(0).SubItems.Item(5).Text
        Dim posicaodoitem As Integer
        ' Keeps only the text after the first colon of column 5, for example "Atestado: consulta"
        ' becomes " consulta" with its leading space kept. Text without a colon is passed on
        ' whole.
        posicaodoitem = InStr(justificativadonaapresentacoes, ":")
        If posicaodoitem > 0 Then
            justificativadonaapresentacoes = Mid(justificativadonaapresentacoes, posicaodoitem + 1)
        End If

        imprimejustificativaajuste(codfuncionariodonaapresentacoes, txtnomefuncionario.Text, datadonaapresentacoes, horacomdonaapresntacoes, justificativadonaapresentacoes)
    End Sub
    ''' <summary>
    ''' Fills and shows the shared print form as a justification slip. The form is shown first and
    ''' then populated, and the focus ends on its print button.
    ''' </summary>
    Public Sub imprimejustificativaajuste(codfuncionario As String, nomefuncionario As String, data As String, hora As String, justificativa As String)

        ' A justification that is purely numeric, such as "3", is printed as blank.
        If IsNumeric(justificativa) Then
            justificativa = ""
        Else

        End If
        My.Forms.frmprint.Show()
        My.Forms.frmprint.Width = 761
        Dim em As New zalratec.Dadosempresas
        Dim listaempresas As New List(Of String)
        Dim listadesetor As New List(Of String)

        Dim codigoempresa1 As String
        ' Item 57 of the employee data list is used as the company code. An empty value or "0"
        ' falls back to company "1", so the lookup always receives a code.
        codigoempresa1 = classebuscafuncionarios.Retornadadosfuncionarios(codfuncionario, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, False, False)(57)
        If codigoempresa1 = "" Or codigoempresa1 = "0" Then
            codigoempresa1 = "1"
        End If
        listaempresas = classebuscaempresas.Retornadadosempresas(codigoempresa1, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        ' The company labels are filled only when the lookup returned more than four items. A
        ' shorter list, such as a status result, leaves them as they were.
        If listaempresas.Count > 4 Then
            My.Forms.frmprint.lblfantasia2.Text = listaempresas(5)
            My.Forms.frmprint.lblrazaosocial2.Text = listaempresas(1)
            My.Forms.frmprint.lbltel2.Text = listaempresas(30)
            My.Forms.frmprint.lblcnpjempresa.Text = listaempresas(8)
            My.Forms.frmprint.lblcidadecliente.Text = listaempresas(17)
        End If
        ' The picture is loaded by the same company code that was resolved above.
        FuncoesGerais.PreencheFotoJanela(codigoempresa1, My.Forms.frmprint.picfoto2, 3, True)
        ' Only the justification frame and the command frame are left showing, and the receipt
        ' frame is hidden, because all three share frmprint.
        My.Forms.frmprint.framerecibocarbonclub.Visible = False
        My.Forms.frmprint.framecomando.Visible = True
        My.Forms.frmprint.lblhorario.Text = hora
        My.Forms.frmprint.lblnomefuncionario.Text = nomefuncionario
        My.Forms.frmprint.lbljustificativa.Text = justificativa

        My.Forms.frmprint.lbldatajustificativa.Text = data
        My.Forms.frmprint.framejustificativaponto.Visible = True

        My.Forms.frmprint.lblfuncionario.Text = nomefuncionario
        ' The date must parse with CDate. The spelled-out date follows the current culture's long
        ' date format.
        My.Forms.frmprint.lbldataemissaoextenso.Text = CDate(data).ToLongDateString
        My.Forms.frmprint.Focus()
        My.Forms.frmprint.cmdimprimir.Focus()
    End Sub

    Private Sub lblinfoinsere_Click(sender As Object, e As EventArgs) Handles lblinfoinsere.Click

    End Sub

    ''' <summary>
    ''' Only the tab at index 1 unlocks the form's text fields. Other tab selections leave the lock
    ''' state unchanged.
    ''' </summary>
    Private Sub TabFerramentas_TabIndexChanged(sender As Object, e As EventArgs) Handles TabFerramentas.SelectedIndexChanged

        Dim j As Integer
        j = TabFerramentas.SelectedIndex
        If j = 1 Then
            FuncoesPrincipais.DesTravarTxts(Me)
            Exit Sub
        End If



    End Sub

    Private Sub cmdsai_Click(sender As Object, e As EventArgs) Handles cmdsai.Click
        Me.Close()
    End Sub

    Private Sub lblcodusuario_Click(sender As Object, e As EventArgs) Handles lblcodusuario.Click

    End Sub

#Region "Apresentação de Justificativa"
    Private Sub CmdNovo_Click(sender As Object, e As EventArgs) Handles CmdNovo.Click
        NovocadastroApresentacao()

    End Sub

    ''' <summary>
    ''' Resets the presentation screen for a new record. The logged-in user, today's date
    ''' (dd/MM/yyyy) and a calendar selection of today are set before the generic clear and unlock.
    ''' Focus then goes to the employee code field.
    ''' </summary>
    Public Sub NovocadastroApresentacao()
        epErro.Clear()
        lblcodigo.Text = "Novo Cadastro"
        txtcodfuncionario2.Text = ""
        lblcodusuario.Text = FuncoesGerais.CodigoUsuarioLogado
        lblnomeusuario.Text = FuncoesGerais.NomeUsuarioLogado
        Lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")
        Calendarioapresentacao.SelectDate(Now)
        txtdataapresentacao.Text = Format(Now, "dd/MM/yyyy")


        FuncoesGerais.Limpar(Me)
        FuncoesPrincipais.DesTravarTxts(Me)
        txtcodfuncionario2.Focus()

        ' The six period combos are filled together, so an empty day combo means none of them has
        ' been loaded yet.
        If combodia.Items.Count = 0 Then
            preenchecomboperiododatela()

        End If

    End Sub
    ''' <summary>
    ''' Fills the start and end day, month and year combos. PreenchedadosJustificativa relies on the
    ''' month combos holding months in calendar order.
    ''' </summary>
    Private Sub preenchecomboperiododatela()
        FuncoesPrincipais.preenchecombodia(combodia)
        FuncoesPrincipais.preenchecombodia(combodia1)
        FuncoesPrincipais.preenchecombomes(combomes)
        FuncoesPrincipais.preenchecombomes(combomes1)
        FuncoesPrincipais.preenchecomboano(comboano)
        FuncoesPrincipais.preenchecomboano(comboano1)

    End Sub

    ''' <summary>
    ''' Opens the search control in place of the certificate frame. The caller must hide the search
    ''' control again and restore the frame.
    ''' </summary>
    Private Sub cmdbuscar_Click(sender As Object, e As EventArgs) Handles cmdbuscar.Click

        CarbonFind1.IniciaCarbonFind(5, True, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, 1)
        FrameAtestado.Visible = False
        CarbonFind1.Visible = True

    End Sub

    ''' <summary>
    ''' Runs on every change of the employee code, including changes made in code by
    ''' NovocadastroApresentacao, chktodososfuncionarios and PreenchedadosJustificativa. A blank
    ''' code sets the error, and an unknown code only resets the name.
    ''' </summary>
    Private Sub txtcodfuncionario2_TextChanged(sender As Object, e As EventArgs) Handles txtcodfuncionario2.TextChanged
        epErro.Clear()
        If txtcodfuncionario2.Text.Trim = "" Then
            Txtnomefuncionario2.Text = "SELECIONE O FUNCIONÁRIO"
            epErro.SetError(txtcodfuncionario2, "Selecione um funcionário válido!")
            txtcodfuncionario2.Focus()

            Exit Sub
        End If
        Dim listacomcadastrodefuncionario As New List(Of String)
        listacomcadastrodefuncionario = classebuscafuncionarios.Retornadadosfuncionarios(txtcodfuncionario2.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, False, False)
        ' A valid employee result has more than three items, with the name at index 3. Shorter
        ' results are status replies. The "show justifications" button stays enabled in both
        ' branches, and only the "open record" button depends on a match.
        If listacomcadastrodefuncionario.Count > 3 Then
            Txtnomefuncionario2.Text = listacomcadastrodefuncionario(3)
            Txtnomefuncionario2.BackColor = Color.Aqua
            Cmdexibejustificativas.Enabled = True
            Cmdabrecadastro.Enabled = True
        Else
            Txtnomefuncionario2.Text = "SELECIONE O FUNCIONÁRIO"
            Txtnomefuncionario2.BackColor = Color.White
            Cmdexibejustificativas.Enabled = True
            Cmdabrecadastro.Enabled = False

        End If

    End Sub

    Private Sub cmdfotografadocumento_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub Cmdabrecadastro_Click(sender As Object, e As EventArgs) Handles Cmdabrecadastro.Click
        My.Forms.FrmTelaPrincipal.JanelaCarregadadosFuncionario(txtcodfuncionario2.Text)
    End Sub

    ''' <summary>
    ''' Switches the screen between single-day and period entry, and rewords the allowance checkbox
    ''' to singular or plural to match.
    ''' </summary>
    Private Sub optperiodo_CheckedChanged(sender As Object, e As EventArgs) Handles optperiodo.CheckedChanged
        If optperiodo.Checked = True Then
            chkabonadia.Text = "Desejo que as JORNADAS de trabalho do período sejam ABONADAS     "
            Framediaunico.Visible = False
            frameperiodo.Visible = True
        Else
            chkabonadia.Text = "Desejo que a JORNADA de trabalho do dia seja ABONADA     "
            Framediaunico.Visible = True
            frameperiodo.Visible = False

        End If

    End Sub

    Private Sub Calendarioapresentacao_MonthChanged(sender As Object, e As Pabo.Calendar.MonthChangedEventArgs) Handles Calendarioapresentacao.MonthChanged
    End Sub

    ''' <summary>
    ''' Writes the clicked day in the same dd/MM/yyyy format that NovocadastroApresentacao uses.
    ''' </summary>
    Private Sub Calendarioapresentacao_DayClick(sender As Object, e As Pabo.Calendar.DayClickEventArgs) Handles Calendarioapresentacao.DayClick
        Dim data As String
        data = Format(CDate(e.Date), "dd/MM/yyyy")
        txtdataapresentacao.Text = data
    End Sub

    ''' <summary>
    ''' The reason combo is active only for option 8. It is filled once from sub-register 11, with
    ''' "Outros Motivos" added when that source is empty. Unchecking clears the chosen text.
    ''' </summary>
    Private Sub optopcaoatestado8_CheckedChanged(sender As Object, e As EventArgs) Handles optopcaoatestado8.CheckedChanged
        If optopcaoatestado8.Checked = True Then
            combomotivoopcao.Enabled = True
            If combomotivoopcao.Items.Count = 0 Then
                FuncoesGerais.Preenchecombosubcadastros(11, combomotivoopcao, False, False) 'motivo das justificativas de apresentação
                If combomotivoopcao.Items.Count = 0 Then
                    combomotivoopcao.Items.Add("Outros Motivos")
                End If
            End If
        Else
            combomotivoopcao.Enabled = False
            combomotivoopcao.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Checking "all employees" swaps employee selection for sector selection and fills the sectors
    ''' once. Clearing the code fires the code's TextChanged handler, which raises an error, so
    ''' epErro.Clear at the end removes that error again.
    ''' </summary>
    Private Sub chktodososfuncionarios_CheckedChanged(sender As Object, e As EventArgs) Handles chktodososfuncionarios.CheckedChanged
        If chktodososfuncionarios.Checked = True Then
            frameselecionefuncionario.Enabled = False
            txtcodfuncionario2.Text = ""
            frameescolhesetor.Enabled = True
            If combosetor.Items.Count = 0 Then
                FuncoesGerais.Preenchecombosubcadastros(5, combosetor, False, False)
            End If
            cmdverlista.Enabled = True
        Else
            frameselecionefuncionario.Enabled = True
            frameescolhesetor.Enabled = False
            cmdverlista.Enabled = False
            txtcodfuncionario2.Focus()
        End If
        epErro.Clear()

    End Sub

    ''' <summary>
    ''' Toggles between the employee list and the registration frame. The company combo and the
    ''' employee list are filled only while empty, so the list reflects the sector chosen when it
    ''' was first opened.
    ''' </summary>
    Private Sub cmdverlista_Click(sender As Object, e As EventArgs) Handles cmdverlista.Click
        If framelistafuncionarios.Visible = False Then
            If comboempresas.Items.Count = 0 Then
                FuncoesGerais.CarregaComboEmpresas(comboempresas)
                ' The "all companies" entry is appended after the real companies, so it is the
                ' last item.
                comboempresas.Items.Add("TODAS AS EMPRESAS")
            End If
            If listafuncionarios.Items.Count = 0 Then
                FuncoesPrincipais.CarregaListaFuncionarios(listafuncionarios, "", combosetor.Text)
                ' The sorter compares column 1, the column the list is ordered by.
                listafuncionarios.ListViewItemSorter = New ListViewItemComparer(1, listafuncionarios.Sorting)
            End If
            FuncoesGerais.DoEvents()
            framecadastroapresentacoes.Visible = False
            framelistafuncionarios.Visible = True
        Else
            framelistafuncionarios.Visible = False
            framecadastroapresentacoes.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Steps to the previous presentation record. The code is taken from the list of registered
    ''' codes, relative to the one on screen.
    ''' </summary>
    Private Sub CmdVoltaapresentacao_Click(sender As Object, e As EventArgs) Handles CmdVoltaapresentacao.Click
        Dim codigoinicial, codigoinicialoriginal As String
        codigoinicial = lblcodigo.Text
        codigoinicialoriginal = codigoinicial
        Dim listadeapresentacoes As New List(Of String)
        listadeapresentacoes = classebuscaapresentacoes.Retornalistadecodigoscadastradosapresentacoes(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        ' A one-item list whose item is not numeric is a status reply rather than a code:
        ' "NAOENCONTRADO" or an error text shown as it came.
        If listadeapresentacoes.Count = 1 Then
            If Not IsNumeric(listadeapresentacoes(0)) Then
                If listadeapresentacoes(0) = "NAOENCONTRADO" Then
                    My.Forms.FrmTelaPrincipal.StatusServidor.Text = "Cadastros de Justificativa Não Localizados!"
                Else
                    My.Forms.FrmTelaPrincipal.StatusServidor.Text = listadeapresentacoes(0)
                End If
                Exit Sub
            End If

        End If
        ' When the chosen code equals the starting code, the screen was already on the first
        ' record, and the status bar says so after the reload.
        codigoinicial = FuncoesPrincipais.VoltarRegistro(listadeapresentacoes, codigoinicial)
        ' The code goes through Int before loading, so it is passed on as whole-number text.
        CarregadadosJustificativa(CStr(Int(CObj(codigoinicial))))
        If codigoinicialoriginal = codigoinicial Then
            My.Forms.FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
        End If

    End Sub

    'rotina que carrega os dados da justificativa de apresentação para a TELA
    Public Function CarregadadosJustificativa(ByVal codigoaverificar As String) As Boolean
        ' An empty code is treated as nothing to load and counts as success.
        If codigoaverificar = "" Then
            Return True
        End If
        Dim buscadadosjustificativa As New List(Of String)
        Dim codigoencontradojustificativa As String
        buscadadosjustificativa = classebuscaapresentacoes.Retornadadosapresentacoes(codigoaverificar, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)

        If buscadadosjustificativa.Count = 0 Then
            My.Forms.FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & codigoaverificar
            Return False
        End If
        ' Lists of three items or fewer are status replies. Item 0 holds "NAOENCONTRADO", with the
        ' code at index 1, or "ERRO", with details at indexes 1 and 2. Any other short list fails
        ' without a message.
        If buscadadosjustificativa.Count <= 3 Then

            codigoencontradojustificativa = buscadadosjustificativa(0)
            Select Case codigoencontradojustificativa
                Case "NAOENCONTRADO"
                    My.Forms.FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & buscadadosjustificativa(1)
                Case "ERRO"
                    My.Forms.FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados da Justificativa" & buscadadosjustificativa(2) & " - " & buscadadosjustificativa(1)
            End Select
            Return False


        Else
            If PreenchedadosJustificativa(buscadadosjustificativa) = False Then
                Return False
            End If

        End If
        ' Index 2 of a full result is the employee code, per the mapping in
        ' PreenchedadosJustificativa.
        My.Forms.FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Apresetação de Justificativa Carregado com Sucesso: " & buscadadosjustificativa(2)

        Return True
    End Function
    'Rotina que carrega os dados da justificativa para apresentação para a tela
    Private Function PreenchedadosJustificativa(listajustificativa As List(Of String)) As Boolean
        ' Unchecking "all employees" re-enables the single-employee frame before the employee code
        ' is written below.
        chktodososfuncionarios.Checked = False

        ' Result layout: 0 code, 1 registration date, 2 employee, 3 reason text, 4 type (0 single
        ' day, 1 period), 5 option number, 6 reason combo, 7 start date, 8 end date, 9 allowance
        ' flag, 10 user code.
        lblcodigo.Text = listajustificativa(0)
        Lbldatacadastro.Text = listajustificativa(1)
        ' Writing the code fires txtcodfuncionario2_TextChanged, which looks up the employee name
        ' that is used later for the status bar and the window title.
        txtcodfuncionario2.Text = listajustificativa(2)
        Txtmotivo.Text = listajustificativa(3)
        lbltipoatestado.Text = listajustificativa(4)
        Dim tipoanterior, tipoposterior As String
        tipoanterior = listajustificativa(7)
        tipoposterior = listajustificativa(8)
        ' The type must parse as a 16-bit integer, or Convert.ToInt16 throws. Values other than 0
        ' and 1 leave both option buttons as they were.
        Select Case System.Convert.ToInt16(lbltipoatestado.Text)
            Case 0
                optdiaunico.Checked = True
            Case 1
                optperiodo.Checked = True

        End Select
        ' Equal start and end dates force single-day mode, whatever the stored type says.
        If tipoanterior = tipoposterior Then

            optdiaunico.Checked = True
        End If
        combomotivoopcao.Text = listajustificativa(6)
        If combomes.Items.Count = 0 Then
            preenchecomboperiododatela()
        End If

        ' The start date must parse with CDate. For example, 5 March gives day "05", month index 2
        ' and the year "yyyy" text.
        combodia.Text = Format(CDate(tipoanterior).Day, "0#")
        combomes.SelectedIndex = CDate(tipoanterior).Month - 1
        comboano.Text = CStr(CDate(tipoanterior).Year)
        ' The end date is applied only when it parses, so a blank end date leaves the second set
        ' of combos as they were.
        If IsDate(tipoposterior) Then
            combodia1.Text = Format(CDate(tipoposterior).Day, "0#")
            combomes1.SelectedIndex = CDate(tipoposterior).Month - 1
            comboano1.Text = CStr(CDate(tipoposterior).Year)
        End If
        Dim textoabonadia As String
        textoabonadia = listajustificativa(9)
        ' The allowance flag is accepted in any of the text forms a boolean may come back as;
        ' anything else unchecks the box.
        If textoabonadia = "True" Or textoabonadia = "1" Or textoabonadia = "-1" Then
            chkabonadia.Checked = True
        Else
            chkabonadia.Checked = False

        End If
        lblcodusuario.Text = listajustificativa(10)
        txtdataapresentacao.Text = tipoanterior
        Calendarioapresentacao.SelectDate(CDate(tipoanterior))
        Dim indice As Integer
        ' Only option numbers 6 to 10 select an option button. Other numbers select none.
        indice = System.Convert.ToInt16(listajustificativa(5))
        Select Case indice
            Case 6 : optopcaoatestado6.Checked = True
            Case 7 : optopcaoatestado7.Checked = True
            Case 8 : optopcaoatestado8.Checked = True
            Case 9 : optopcaoatestado9.Checked = True
            Case 10 : optopcaoatestado10.Checked = True
        End Select

        calendario.SelectDate(CDate(tipoanterior))

        ' The user's name is looked up only for a non-empty, non-zero code. A reply with more than
        ' two items is a user record, with the name at index 1.
        If lblcodusuario.Text <> "0" And lblcodusuario.Text <> "" Then
            Dim listausuario As New List(Of String)
            listausuario = classebuscausuarios.Retornadadosusuario(lblcodusuario.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If listausuario.Count > 2 Then
                lblnomeusuario.Text = listausuario(1)

            Else
                lblnomeusuario.Text = "Não foi possivel carregar dados do usuário:" & lblcodusuario.Text
            End If
        End If
        ' The record is shown locked and marked read-only, and NovocadastroApresentacao unlocks
        ' the fields again.
        FuncoesPrincipais.TravarTxts(Me)
        LblStatus.Text = "Somente Leitura"


        My.Forms.FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Apresentação de Justificativa Carregado com Sucesso! (" & Txtnomefuncionario2.Text & ")"
        Me.Text = "Apresentação de Justificativa - " & Txtnomefuncionario2.Text
        LblStatus.Text = "Somente Leitura"
        FuncoesPrincipais.TravarTxts(Me)

        Return True

    End Function
    ''' <summary>
    ''' Replaces the registration frame with the presentation search panel and gives it focus.
    ''' </summary>
    Private Sub CmdLocalizarApresentacao_Click(sender As Object, e As EventArgs) Handles CmdLocalizarApresentacao.Click
        framecadastroapresentacoes.Visible = False
        CarbonFind4.IniciaCarbonFind(30, True, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, 1)
        CarbonFind4.Visible = True
        Framelocalizaapresantacoes.Visible = True
        CarbonFind4.Focus()

    End Sub

    ''' <summary>
    ''' Opens the presentation search and then lists the presentations, in that order.
    ''' </summary>
    Private Sub Cmdexibejustificativas_Click(sender As Object, e As EventArgs) Handles Cmdexibejustificativas.Click
        AbreLocalizarapresentacoes()
        ListarAPresentacoes()

    End Sub


#End Region



End Class
