' Manages three kinds of records from one form: employee leave periods, holidays, and monthly
' schedule ("escala") headers. Each save copies control values into a data object and passes it to
' the matching classebusca* helper together with tipobasedados and conexaoclientecrypt. A numeric
' return counts as success; any other returned text is shown in the main window's status bar.
' Whether a code label holds a number decides between insert and update, and new codes are the
' highest stored code plus one. Status labels and the shared carregandocondicoes flag carry the
' form's mode between handlers.
Imports zalratec.Dadoscargahorarias
Imports zalratec.Dadosfuncionarios
Imports zalratec.Dadosferias.feriasObj
Imports zalratec.Dadosferias
Imports zalratec.Dadosferiados
Imports zalratec.Dadosferiados.feriadosObj
Imports Pabo.Calendar
Partial Public Class FrmCadCargaHoraria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the leave record shown on the form. The type comes from the opttipo radio buttons and
    ''' dates are stored as ddMMyyyy text. A non-numeric lblcodigoferias means a new record: it gets
    ''' the highest stored code plus one. If that sum is below 1, no insert happens and control
    ''' falls through to the edit-mode check. A numeric code is updated only while the status label
    ''' reads "Modificando Registro". Otherwise the form is unlocked for editing rather than saved.
    ''' </summary>
    Private Sub Gravarferia(tipo As Integer, datainicio As Date, datafim As Date, codigofuncionario As String, mensagem As String, codigoferias As String)
        Dim objetoferia As New feriasObj
        Dim datains As String
        objetoferia.datacadastro = lbldatacadastro.Text
        datains = Format(datainicio, "ddMMyyyy")
        objetoferia.codfuncionario = codigofuncionario
        objetoferia.inicio = datains
        datains = Format(datafim, "ddMMyyyy")
        objetoferia.fim = datains
        ' The checks are independent Ifs, so with none of the buttons checked tipo keeps the
        ' object's default value.
        If opttipo0.Checked = True Then
            objetoferia.tipo = 0
        End If
        If opttipo1.Checked = True Then
            objetoferia.tipo = 1
        End If
        If opttipo2.Checked = True Then
            objetoferia.tipo = 2
        End If

        ' For collective entries a marker line matching the chosen type is added below the typed
        ' observation. Each marker is indented three spaces.
        If Optferiascoletivas.Checked = False Then
            objetoferia.obs = txtobs.Text
        Else
            If opttipo0.Checked = True Then
                objetoferia.obs = txtobs.Text + vbNewLine + Space(3) + "(FÉRIAS" + " COLETIVAS)"
            End If
            If opttipo1.Checked = True Then
                objetoferia.obs = txtobs.Text + vbNewLine + Space(3) + "(LICENÇA" + " COLETIVA)"
            End If
            If opttipo2.Checked = True Then
                objetoferia.obs = txtobs.Text + vbNewLine + Space(3) + "(REGISTRO" + " COLETIVO)"
            End If

        End If

        objetoferia.datacadastro = lbldatacadastro.Text


        If IsNumeric(lblcodigoferias.Text) = False Then
            ' Example: if the highest stored code is 41, the new record gets code 42. If the
            ' lookup gives a value below 0, the sum is below 1 and the insert is skipped.
            Dim Ultimocodigocadastradoferias = classebuscaferias.RetornaMaiorcodigoCadastradoferias(tipobasedados, conexaoclientecrypt)
            Ultimocodigocadastradoferias = Ultimocodigocadastradoferias + 1
            If Ultimocodigocadastradoferias >= 1 Then
                objetoferia.codigo = Ultimocodigocadastradoferias

                ' New records take today's date as the registration date, replacing the label
                ' value copied earlier.
                objetoferia.datacadastro = Format(Now(), "dd/MM/yyyy")
                ' Element 1 of the logged-in user's data is passed to the insert as the creator's
                ' name.
                Dim nomecriador = classebuscausuarios.Retornadadosusuario(CodigoUsuarioLogado, tipobasedados, conexaoclientecrypt)(1)
                Dim retornogravar = classebuscaferias.Gravarferias(objetoferia, tipobasedados, conexaoclientecrypt, CodigoUsuarioLogado, nomecriador)
                If IsNumeric(retornogravar) = True Then
                    Me.Text = "Cadastro de Férias - " + txtnomefuncionario.Text
                    lblcodigoferias.Text = Ultimocodigocadastradoferias
                    Lblstatusferias.Text = Mudastatustoolbox(0)
                    Call TravarTxts(Me)
                    FrmTelaPrincipal.StatusServidor.Text = "Férias Cadastradas com Sucesso!"
                    ' With mensagem set, the user may start a fresh record. Otherwise the form is
                    ' reset to "Novo Registro" with an empty employee code, so the next save
                    ' inserts again.
                    If mensagem = True Then
                        Dim resposta As Integer
                        resposta = MsgBox("Férias Cadastradas com Sucesso!" + Chr(13) + "Deseja Iniciar um novo cadastro?", MsgBoxStyle.Question + vbYesNo, nomeaplicativo)
                        If resposta <> vbYes Then
                            Exit Sub
                        Else
                            Novoregistroferias()
                            Exit Sub
                        End If
                    Else
                        ' Clearing txtcodfuncionario fires its TextChanged handler, which puts the
                        ' placeholder back in the name box and disables Cmdexibeferias.
                        lblcodigoferias.Text = "Novo Registro"
                        txtcodfuncionario.Text = ""
                    End If
                Else
                    FrmTelaPrincipal.StatusServidor.Text = retornogravar
                End If
                ' After an insert attempt the method ends here, whatever the result, so the update
                ' branch below is never reached in the same call.
                Exit Sub
            End If
        End If

        If Lblstatusferias.Text = "Modificando Registro" Then
            objetoferia.codigo = lblcodigoferias.Text
            Dim retornoalterado = classebuscaferias.Atualizarferias(objetoferia, tipobasedados, conexaoclientecrypt)
            If IsNumeric(retornoalterado) = True Then
                Me.Text = "Cadastro de Férias - " + txtnomefuncionario.Text
                FrmTelaPrincipal.StatusServidor.Text = "Registro de Férias Alterado com Sucesso!"
                Lblstatusferias.Text = Mudastatustoolbox(0)
                Call TravarTxts(Me)
            Else
                FrmTelaPrincipal.StatusServidor.Text = retornoalterado
            End If
            Exit Sub
        Else
            ' When the record is neither new nor being modified, saving only unlocks the fields
            ' and focuses the employee code for editing.
            Lblstatusferias.Text = Mudastatustoolbox(2)
            Call DesTravarTxts(Me)
            txtcodfuncionario.Focus()

        End If


    End Sub


    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ModificaRegistroferia()
    End Sub

    ''' <summary>
    ''' Puts the leave record into edit mode. It clears earlier validation marks, sets status 2 and
    ''' unlocks the text fields.
    ''' </summary>
    Private Sub ModificaRegistroferia()
        epErro.Clear()
        Lblstatusferias.Text = Mudastatustoolbox(2)
        Call DesTravarTxts(Me)
        txtcodfuncionario.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the loaded leave record after confirmation. Status 3 is shown while the question is
    ''' open, and status 0 is restored if the user answers No.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Lblstatusferias.Text = Mudastatustoolbox(3)
        Dim resposta As Integer
        resposta = MsgBox("Deseja Realmente Excluir o Registro de Férias " + lblcodigoferias.Text + " ?" + Chr(13) + txtnomefuncionario.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo)
        If resposta = vbNo Then
            Lblstatusferias.Text = Mudastatustoolbox(0)
            Exit Sub
        Else
            Dim retornoexcluir As Boolean
            retornoexcluir = classebuscaferias.Excluirferia(lblcodigoferias.Text, tipobasedados, conexaoclientecrypt)
            If retornoexcluir = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"
                ' After a successful delete this form is closed, then the main window's control
                ' screen is opened.
                Me.Close()

                FrmTelaPrincipal.JanelaControleCargaHoraria("", 3, Now.Date)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation before closing only while a record is being modified.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs)
        If Lblstatusferias.Text = "Modificando Registro" Then
            Dim resposta As Integer
            resposta = MsgBox("Você está modificando um registro!" + Chr(13) + "Deseja sair mesmo assim?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo)
            If resposta = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Loads one leave record by its code into the form. An empty code returns True without loading
    ''' anything. The helper returns an empty list when nothing comes back. A list of three or fewer
    ''' items is a marker ("ERRO" or "NAOENCONTRADO") followed by detail fields for the status
    ''' message. A longer list is the record itself.
    ''' </summary>
    Public Function Carregadadosferias(codigoaverificar As String) As Boolean
        If codigoaverificar = "" Then
            Return True
        End If
        Dim dadosferia As New List(Of String)
        dadosferia = classebuscaferias.Retornadadosferias(codigoaverificar, tipobasedados, conexaoclientecrypt)
        If dadosferia.Count = 0 Then
            Return False
        End If
        If dadosferia.Count <= 3 Then
            Select Case dadosferia(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do Funcionário " & dadosferia(2) & " - " & dadosferia(1)
                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & dadosferia(1)
            End Select
            Return False
        Else
            ' On success the tool tab at index 3 is selected, and element 2 of the record is named
            ' in the status message.
            If PreenchedadosFerias(dadosferia) = True Then
                TabFerramentas.SelectedIndex = 3
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Férias Carregado com Sucesso: " & dadosferia(2)
                Return True
            Else
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Fills the leave fields from a record list in this order: code, employee code, start, end,
    ''' observation, type, registration date. Setting txtcodfuncionario fires its TextChanged
    ''' lookup, which fills txtnomefuncionario before the name is used in the status text and window
    ''' title.
    ''' </summary>
    Private Function PreenchedadosFerias(ByVal listadadosferias As List(Of String)) As Boolean
        lblcodigoferias.Text = listadadosferias(0)
        txtcodfuncionario.Text = listadadosferias(1)
        ' The dates are passed to the calendars and read back from their selection, so the labels
        ' show the calendar's dd/MM/yyyy form of each date.
        calendarioinicial.SelectDate(listadadosferias(2))
        lblperiodoinicialferias.Text = Format(calendarioinicial.SelectedDates(0).Date, "dd/MM/yyyy")
        calendariofinal.SelectDate(listadadosferias(3))
        lblperiodofinalferias.Text = Format(calendariofinal.SelectedDates(0).Date, "dd/MM/yyyy")

        txtobs.Text = listadadosferias(4)
        ' The type is trimmed before matching. A value other than 0, 1 or 2 leaves the radio
        ' buttons as they were.
        Select Case listadadosferias(5).Trim
            Case "0"
                opttipo0.Checked = True
            Case "1"
                opttipo1.Checked = True
            Case "2"
                opttipo2.Checked = True
        End Select
        lbldatacadastro.Text = listadadosferias(6)

        FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Férias Carregado com Sucesso! (" + txtnomefuncionario.Text + ")"
        Me.Text = "Cadastro do Férias - " + txtnomefuncionario.Text
        Lblstatusferias.Text = Mudastatustoolbox(0)
        Call TravarTxts(Me)
        Return True
    End Function

    ''' <summary>
    ''' Runs on every change to the employee code, whether typed or set in code, and queries the
    ''' employee data each time. A reply with more than four items counts as found. Index 3 holds
    ''' the name and index 58 the code stored in codigocargafunc. Any other reply resets the name
    ''' box and clears codigocargafunc.
    ''' </summary>
    Private Sub txtcodfuncionario_TextChanged(sender As Object, e As EventArgs) Handles txtcodfuncionario.TextChanged
        Dim dadosfuncionario As New List(Of String)
        dadosfuncionario = classebuscafuncionarios.Retornadadosfuncionarios(txtcodfuncionario.Text, tipobasedados, conexaoclientecrypt, False, False)
        If dadosfuncionario.Count > 4 Then
            txtnomefuncionario.Text = dadosfuncionario(3)
            codigocargafunc = dadosfuncionario(58)
            txtnomefuncionario.BackColor = Color.Aqua
            Cmdexibeferias.Enabled = True
        Else
            txtnomefuncionario.Text = "SELECIONE O FUNCIONÁRIO"
            txtnomefuncionario.BackColor = Color.White
            Cmdexibeferias.Enabled = False
            codigocargafunc = ""
        End If
    End Sub

    ''' <summary>
    ''' Opens the CarbonFind1 search panel and hides the frames it would overlap.
    ''' </summary>
    Private Sub cmdbusca_Click(sender As Object, e As EventArgs) Handles cmdbusca.Click
        CarbonFind1.IniciaCarbonFind(5, True, tipobasedados, conexaoclientecrypt, 2)
        frameferiascadastradas.Visible = False
        framelistafuncionarios.Visible = False
        Framecalendarios.Visible = False
        CarbonFind1.Visible = True
        framecomandos1.Visible = False
    End Sub
    ''' <summary>
    ''' Fills listaferias with the leave periods of one employee. The helper returns a flat list of
    ''' seven strings per record: code, employee code, start, end, two observations and registration
    ''' date. A row is added only when the second field matches the requested employee. When no rows
    ''' result, only a status message is shown and the frames stay as they are.
    ''' </summary>
    Public Sub carregaferiasdofuncionario(codigofuncionario As String)
        Dim listaferiasfunc As New List(Of String)
        listaferiasfunc = classebuscaferias.Retornadadosferiasporfuncionario(codigofuncionario, tipobasedados, conexaoclientecrypt)
        listaferias.Items.Clear()
        Dim i = 0
        For i = 0 To listaferiasfunc.Count - 1
            If listaferiasfunc(i + 1) = codigofuncionario Then
                Dim itenferia As New ListViewItem
                Dim datainicio As String = listaferiasfunc(i + 2) 'carregou a data inicial
                Dim datafim As String = listaferiasfunc(i + 3) 'carregou a data final
                ' The row text rearranges a dd/MM/yyyy start date into ddMMyyyy by taking
                ' characters 1-2, 4-5 and 7-10.
                Dim datatempo As String = Mid(datainicio, 1, 2) & Mid(datainicio, 4, 2) & Mid(datainicio, 7, 4)
                itenferia.Text = datatempo
                itenferia.SubItems.Add(listaferiasfunc(i)) 'Adicionou o código interno da férias
                itenferia.SubItems.Add(datainicio) 'Data inicio
                itenferia.SubItems.Add(datafim) 'Data final
                itenferia.SubItems.Add(listaferiasfunc(i + 4)) 'obs1
                itenferia.SubItems.Add(listaferiasfunc(i + 5)) 'obs2
                itenferia.SubItems.Add(listaferiasfunc(i + 6)) 'datacadastro
                listaferias.Items.Add(itenferia)

            End If

            ' The 6 added here plus the 1 from Next moves i by 7, one whole record. Example: the
            ' second record starts at index 7, with its employee code at index 8.
            i = i + 6
        Next
        If listaferias.Items.Count > 0 Then
            lblnomefuncionario.Text = txtnomefuncionario.Text
            frameperiodoferias.Visible = False
            frameferiascadastradas.Visible = True
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Não há férias cadastradas para este funcionário!" + Chr(13) + "Cod. Funcionário: " + codigofuncionario
        End If

    End Sub

    ''' <summary>
    ''' Toggles between the leave-period frame and the employee list. The employee list and the
    ''' company combo are filled only when empty, so later openings reuse them.
    ''' </summary>
    Private Sub cmdverlista_Click(sender As Object, e As EventArgs) Handles cmdverlista.Click
        If framelistafuncionarios.Visible = False Then
            ' carregandocondicoes is held True while the lists load. Handlers that check the flag,
            ' such as calendario2_MonthChanged, skip their work during this time.
            carregandocondicoes = True
            If listafuncionarios.Items.Count = 0 Then
                CarregaListaFuncionarios(listafuncionarios, "", "")
            End If
            ' Lets pending window messages run so the list appears before the frames switch.
            DoEvents()
            frameperiodoferias.Visible = False
            framelistafuncionarios.Visible = True
            If comboempresas.Items.Count = 0 Then
                CarregaComboEmpresas(comboempresas)
            End If
            carregandocondicoes = False
            ' With the select-all box checked, every employee row is checked each time the list is
            ' shown.
            If chkselecionatodos.Checked = True Then
                Dim i = 0
                For i = 0 To listafuncionarios.Items.Count - 1
                    listafuncionarios.Items(i).Checked = True
                Next
            End If
            Exit Sub
        Else
            frameperiodoferias.Visible = True
            framelistafuncionarios.Visible = False
        End If
    End Sub

    Private Sub chkferiascoletivas_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Choosing type 2 shows the lbloutro label and colours the observation text blue. Any other
    ''' type hides the label and restores black.
    ''' </summary>
    Private Sub opttipo2_CheckedChanged(sender As Object, e As EventArgs) Handles opttipo2.CheckedChanged
        If opttipo2.Checked Then
            lbloutro.Visible = True
            txtobs.ForeColor = Color.Blue
        Else
            lbloutro.Visible = False
            txtobs.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cmdvisualizaferias_Click(sender As Object, e As EventArgs) Handles cmdvisualizaferias.Click
        VisualizarFerias()
    End Sub

    ''' <summary>
    ''' Opens the selected leave period in the form. The selection is required; without it an error
    ''' mark is set on the list. SubItems(1) holds the internal leave code that
    ''' carregaferiasdofuncionario added to each row.
    ''' </summary>
    Private Sub VisualizarFerias()
        If listaferias.SelectedItems.Count = 0 Then
            epErro.SetError(listaferias, "Selecione um período de férias na lista")
            Exit Sub
        Else
            ToolStrip.Enabled = True
            Dim itemescolhido As New ListViewItem
            Dim codigointernoferias = listaferias.SelectedItems(0).SubItems(1).Text
            lblcodigoferias.Text = codigointernoferias
            Carregadadosferias(codigointernoferias)
            frameferiascadastradas.Visible = False
            frameperiodoferias.Visible = True
            framecodigointerno.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Deletes the leave period selected in the list after confirmation. SubItems(2) and (3) supply
    ''' the dates shown in the question. The employee code is read before the delete so the list can
    ''' be rebuilt for the same employee afterwards.
    ''' </summary>
    Private Sub cmdexcluiferias_Click(sender As Object, e As EventArgs)
        Dim codigointernoferias, codigofuncexcluido As String
        codigofuncexcluido = txtcodfuncionario.Text
        If listaferias.SelectedItems.Count > 0 Then
            Dim resposta As Integer
            resposta = MsgBox("Deseja realmente excluir o seguinte período de férias abaixo?" + Chr(13) + "Data Ínicio: " + listaferias.SelectedItems(0).SubItems(2).Text + Chr(13) + "Data Final: " + listaferias.SelectedItems(0).SubItems(3).Text + Chr(13) + "Funcionário: " + lblnomefuncionario.Text, MsgBoxStyle.Question + vbYesNo, nomeaplicativo)
            If resposta = vbNo Then
                Exit Sub
            Else
                codigointernoferias = listaferias.SelectedItems(0).SubItems(1).Text
                If classebuscaferias.Excluirferia(codigointernoferias, tipobasedados, conexaoclientecrypt) = True Then
                    MsgBox("Período de Férias Excluido com Sucesso!", MsgBoxStyle.Information, nomeaplicativo)
                    carregaferiasdofuncionario(codigofuncexcluido)
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Saves a holiday, with its date stored as ddMMyyyy text. A numeric lblcodigoferiado updates
    ''' that holiday. Otherwise a new code, the highest stored code plus one, is used for an insert.
    ''' On a failed insert lblcodigoferiado stays non-numeric, so the next attempt inserts again.
    ''' </summary>
    Private Sub Gravarferiado(data As Date)
        Dim objetoferiado As New feriadosObj
        Dim datains As String
        datains = Format(data, "ddMMyyyy")
        objetoferiado.data = datains
        objetoferiado.motivo = txtmotivo.Text

        objetoferiado.repetir = chkrepetir.Checked
        If IsNumeric(lblcodigoferiado.Text) = True Then
            objetoferiado.codigo = lblcodigoferiado.Text.Trim
            Dim retornoalterado = classebuscaferiados.Atualizarferiado(objetoferiado, tipobasedados, conexaoclientecrypt)
            If IsNumeric(retornoalterado) Then
                FrmTelaPrincipal.StatusServidor.Text = "Feriado Alterado com Sucesso!"
                Exit Sub
            Else
                FrmTelaPrincipal.StatusServidor.Text = retornoalterado
            End If
        Else
            Dim ultimonumero = classebuscaferiados.RetornaMaiorcodigoCadastradoferiados(tipobasedados, conexaoclientecrypt)
            ultimonumero = ultimonumero + 1
            objetoferiado.codigo = ultimonumero
            Dim resultado = classebuscaferiados.Gravarferiado(objetoferiado, tipobasedados, conexaoclientecrypt)
            If IsNumeric(resultado) Then
                lblcodigoferiado.Text = ultimonumero
                FrmTelaPrincipal.StatusServidor.Text = "Feriado Gravado com Sucesso!" + Chr(13) + "Data:" + data + Chr(13) + "Motivo: " + txtmotivo.Text
                Exit Sub
            Else
                FrmTelaPrincipal.StatusServidor.Text = resultado
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks permission 12 first, then requires a motive and a valid date. Only after all three
    ''' pass does it save, with txtferiado converted to a Date for Gravarferiado.
    ''' </summary>
    Private Sub cmdadicionaferiado_Click(sender As Object, e As EventArgs) Handles cmdadicionaferiado.Click
        If verificaseusuariotempermissao(12) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If
        If txtmotivo.Text.Trim = "" Then
            MsgBox("Deve ser adicionado o Motivo/Descrição do Feriado." + Chr(13) + "Exemplo: Natal", MsgBoxStyle.Information, nomeaplicativo)
            txtmotivo.Focus()
            Exit Sub
        End If

        If txtferiado.Text = "" Then
            MsgBox("Selecione uma data no Calendário ao Lado!", MsgBoxStyle.Information, nomeaplicativo)
            epErro.SetError(calendario2, "Selecione a Data do Feriado!")
            Exit Sub
        Else
            If IsDate(txtferiado.Text) = False Then
                MsgBox("Selecione uma data no Válida!", MsgBoxStyle.Information, nomeaplicativo)
                epErro.SetError(calendario2, "Selecione a Data do Feriado!")
                Exit Sub
            End If
        End If

        Dim dataferiado = txtferiado.Text
        Gravarferiado(dataferiado)
        txtferiado.Focus()
    End Sub

    Private Sub cmdvoltaferiado_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches to the holiday list and rebuilds it from all stored holidays. The helper is called
    ''' with an empty filter. Its flat list has four strings per holiday: code, date, repeat flag
    ''' and motive, which is why the loop steps by 4.
    ''' </summary>
    Private Sub cmdlistaferiados_Click(sender As Object, e As EventArgs) Handles cmdlistaferiados.Click
        frameferiadoscadastrados.Visible = True
        framenovoferiado.Visible = False
        Dim ListaFeriados As New List(Of String)
        ListaFeriados = classebuscaferiados.Retornadadosferiados("", tipobasedados, conexaoclientecrypt)
        Listaferiadoscadastrados.Items.Clear()
        For i = 0 To ListaFeriados.Count - 1 Step 4
            Dim itenferiado As New ListViewItem
            Dim datalista As String = ListaFeriados(i + 1)
            ' The row text is the date as yyyyMMdd, so comparing rows as text follows date order.
            Dim datatempo As String = Format(CDate(datalista), "yyyyMMdd")
            itenferiado.Text = datatempo
            itenferiado.SubItems.Add(ListaFeriados(i))
            itenferiado.SubItems.Add(datalista)
            itenferiado.SubItems.Add(ListaFeriados(i + 2))
            itenferiado.SubItems.Add(ListaFeriados(i + 3))
            Listaferiadoscadastrados.Items.Add(itenferiado)
        Next
    End Sub

    Private Sub cmdvoltalistaferiado_Click(sender As Object, e As EventArgs) Handles cmdvoltalistaferiado.Click
        frameferiadoscadastrados.Visible = False
        framenovoferiado.Visible = True
    End Sub

    ''' <summary>
    ''' Loads the double-clicked holiday into the edit frame. The subitem order set in
    ''' cmdlistaferiados_Click is code, date, repeat flag, motive. The stored code makes the next
    ''' save an update.
    ''' </summary>
    Private Sub listaferiados_DoubleClick(sender As Object, e As EventArgs) Handles Listaferiadoscadastrados.DoubleClick
        If Listaferiadoscadastrados.SelectedItems.Count > 0 Then
            Dim codigo = Listaferiadoscadastrados.SelectedItems(0).SubItems(1).Text
            lblcodigoferiado.Text = codigo
            Dim data = Listaferiadoscadastrados.SelectedItems(0).SubItems(2).Text
            Dim repetir = Listaferiadoscadastrados.SelectedItems(0).SubItems(3).Text
            txtferiado.Text = data
            calendario2.SelectDate(data)
            txtmotivo.Text = Listaferiadoscadastrados.SelectedItems(0).SubItems(4).Text
            ' The repeat flag comes back as text. Only the exact string "True" checks the box.
            If repetir = "True" Then
                chkrepetir.Checked = True
            Else
                chkrepetir.Checked = False
            End If
            frameferiadoscadastrados.Visible = False
            framenovoferiado.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Deletes the loaded holiday after confirmation. A date field holding only "/" separators
    ''' counts as empty.
    ''' </summary>
    Private Sub cmdexcluiferiado_Click(sender As Object, e As EventArgs) Handles cmdexcluiferiado.Click
        If txtferiado.Text.Replace("/", "").Trim = "" Or IsNumeric(lblcodigoferiado.Text) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Selecione um Feriado cadastrado válido!"
            Exit Sub
        End If
        Dim resposta As Integer
        resposta = MsgBox("Deseja Realmente Excluir o Registro do Feriado " + txtferiado.Text + " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo)
        If resposta = vbNo Then
            Exit Sub
        Else
            Dim retornoexcluir As Boolean
            retornoexcluir = classebuscaferiados.Excluirferiado(lblcodigoferiado.Text, tipobasedados, conexaoclientecrypt)
            If retornoexcluir = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Feriado Excluído com Sucesso!"
                txtferiado.Text = ""
                ' Resetting the code label to non-numeric text makes the next save an insert. The
                ' calendar is then refilled for the current month.
                lblcodigoferiado.Text = "Novo Cadastro"
                Preenchecalendarioferiados(Now.Month, Now.Year, calendario2)
                txtferiado.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while the holiday frame is visible. It clears the motive and makes it editable,
    ''' then refills the calendar for the newly shown month. The refill is skipped while
    ''' carregandocondicoes is set.
    ''' </summary>
    Private Sub calendario2_MonthChanged(sender As Object, e As MonthChangedEventArgs) Handles calendario2.MonthChanged
        If framecadastroferiados.Visible = True Then
            txtmotivo.Text = ""
            txtmotivo.ReadOnly = False
            If carregandocondicoes = True Then
                Exit Sub
            End If
            Preenchecalendarioferiados(e.Month, e.Year, calendario2)
        End If
    End Sub


    ''' <summary>
    ''' Copies the clicked date into txtferiado. The fields are unlocked only when no stored holiday
    ''' is loaded.
    ''' </summary>
    Private Sub calendario2_DayClick(sender As Object, e As DayClickEventArgs) Handles calendario2.DayClick
        If calendario2.SelectedDates.Count > 0 Then
            txtferiado.Text = calendario2.SelectedDates(0).Date
            If IsNumeric(lblcodigoferiado.Text) = False Then
                Call DesTravarTxts(Me)
            End If
        End If
    End Sub
    Private Sub cmdvolta_Click(sender As Object, e As EventArgs) Handles cmdvolta.Click
        framelistafuncionarios.Visible = False
        frameperiodoferias.Visible = True
    End Sub

    ''' <summary>
    ''' Requires a schedule name before saving. A blank name sets an error mark and a status message
    ''' instead.
    ''' </summary>
    Private Sub CmdSalvar_Click(sender As Object, e As EventArgs) Handles CmdSalvar.Click
        epErro.Clear()
        If txtnome.Text.Trim = "" Then
            epErro.SetError(txtnome, "Digite um nome ou descrição para identificar a Escala Mensal")
            FrmTelaPrincipal.StatusServidor.Text = "Digite um nome ou descrição para identificar a Escala Mensal"
            txtnome.Focus()
            Exit Sub
        Else
            SalvarRegistroCargaHoraria()
        End If
    End Sub
    ''' <summary>
    ''' Saves the monthly schedule header, following the same code rules as the leave save. A
    ''' non-numeric lblcodigo inserts with the highest stored code plus one. Otherwise the header is
    ''' updated only while Lblstatusescala reads "Modificando Registro". After an insert the status
    ''' is set to that value, so the next save updates the new record.
    ''' </summary>
    Private Sub SalvarRegistroCargaHoraria()
        Dim objetocarga As New cargahorariasObj
        objetocarga.nome = txtnome.Text.Trim
        objetocarga.datacadastro = lbldatacadastro.Text.Trim
        ' Only optativo0 marks the schedule active; any other state saves it as inactive.
        If optativo0.Checked = True Then
            objetocarga.ativo = True
        Else
            objetocarga.ativo = False
        End If
        If IsNumeric(lblcodigo.Text) = False Then
            Dim Ultimocodigocadastrado = classebuscacargahoraria.RetornaMaiorcodigoCadastradocargahorarias(tipobasedados, conexaoclientecrypt)
            Ultimocodigocadastrado = Ultimocodigocadastrado + 1
            If Ultimocodigocadastrado >= 1 Then
                objetocarga.codigo = Ultimocodigocadastrado
                Dim retornogravar = classebuscacargahoraria.Gravarcargahorarias(objetocarga, tipobasedados, conexaoclientecrypt)
                If IsNumeric(retornogravar) = True Then
                    Me.Text = "Cadastro de Escala Mensal - " + txtnome.Text
                    lblcodigo.Text = Ultimocodigocadastrado
                    ' The per-month code is the two-digit month, then the four-digit year, then
                    ' the schedule code. Example: month 3 and code 12 give "03", the year, then
                    ' "12".
                    lblcodigoescalapormes.Text = Format(Now.Month, "0#") & Format(Now.Year, "000#") & Ultimocodigocadastrado
                    IniciaEmissaoCargaMes()
                    Lblstatusescala.Text = "Modificando Registro"
                    Call TravarTxts(Me)
                    FrmTelaPrincipal.StatusServidor.Text = "Escala Cadastrada com Sucesso! "
                Else
                    FrmTelaPrincipal.StatusServidor.Text = retornogravar
                End If
                Exit Sub
            End If
        End If
        If Lblstatusescala.Text = "Modificando Registro" Then
            objetocarga.codigo = lblcodigo.Text
            Dim retornoalterado = classebuscacargahoraria.Atualizarcargahorarias(objetocarga, tipobasedados, conexaoclientecrypt)
            If IsNumeric(retornoalterado) = True Then
                Me.Text = "Cadastro de Escala Mensal - " + txtnome.Text
                FrmTelaPrincipal.StatusServidor.Text = "Escala Alterada com Sucesso!"
                ' After an update the status becomes "Somente Leitura". A further save then only
                ' unlocks the fields for editing.
                Lblstatusescala.Text = "Somente Leitura"
                lblcodigoescalapormes.Text = Format(Now.Month, "0#") & Format(Now.Year, "000#") & lblcodigo.Text
                Call TravarTxts(Me)
            Else
                FrmTelaPrincipal.StatusServidor.Text = retornoalterado
            End If
            Exit Sub
        Else
            Lblstatusescala.Text = "Modificando Registro"
            Call DesTravarTxts(Me)
            txtnome.Focus()

        End If

    End Sub


    ''' <summary>
    ''' Shows the monthly-schedule frames, loads listach and sets the registration date to today. It
    ''' clears carregandocondicoes so handlers that check the flag run again. The calendar is left
    ''' on today's date.
    ''' </summary>
    Private Sub IniciaEmissaoCargaMes()
        framemescarga.Visible = True
        CarregaListaCH(listach)
        framecomandos.Visible = True
        lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")
        calendario.SelectDate(Now())
        carregandocondicoes = False
        calendario.SelectDate(Now())
    End Sub


End Class
