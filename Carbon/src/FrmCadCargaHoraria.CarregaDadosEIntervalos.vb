' Drives the monthly schedule registration form: it moves between stored schedules, loads one
' schedule, holiday or shift record into the controls, edits preassigned break intervals, and
' fills the shift list and calendar. Every loader asks a data class for a flat List(Of String) and
' treats a short list whose first entry is "ERRO" or "NAOENCONTRADO" as a status reply rather than
' a record. A longer list is copied field by field into the controls by position. The shared flag
' carregandocondicoes is raised while a schedule loads so the company combo's TextChanged handler
' skips reloading employees. The lists listahorariostmp, listaescalapormes and listaferiados are
' filled by CarregaListaCH and read later when the calendar is painted.
Imports System.Data.OleDb
Imports Newtonsoft.Json

Partial Public Class FrmCadCargaHoraria
    Inherits System.Windows.Forms.Form

    Private Sub CmdVoltar_Click(sender As Object, e As EventArgs) Handles CmdVoltar.Click
        Dim codigoatual As String = lblcodigo.Text
        Dim codigoanterior As String = codigoatual
        Dim listadecodigos As New List(Of String)
        ' The list holds every stored schedule code, and FuncoesPrincipais.VoltarRegistro uses it
        ' to pick the code before the current one.
        listadecodigos = classebuscacargahoraria.Retornalistadecodigoscadastradoscargahorarias(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        ' A single non-numeric entry is a status reply rather than a code: "NAOENCONTRADO" means
        ' nothing is stored, and any other text is shown as the message.
        If listadecodigos.Count = 1 AndAlso Not IsNumeric(listadecodigos.Item(0)) Then
            If listadecodigos.Item(0) = "NAOENCONTRADO" Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastros de Escalas Não Localizados!"
                Exit Sub
            Else
                FrmTelaPrincipal.StatusServidor.Text = listadecodigos.Item(0)
                Exit Sub
            End If
        End If
        codigoatual = FuncoesPrincipais.VoltarRegistro(listadecodigos, codigoatual)
        ' The record is reloaded even when the code did not change, so the form always ends
        ' showing the returned record.
        CarregadadosCargaHoraria(Int(codigoatual), "")
        ' When the returned code equals the starting one there was no earlier record, so the
        ' status reports the first record.
        If codigoanterior = codigoatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Loads one schedule by code and returns True on success. An empty code returns True at once
    ''' and leaves the form unchanged. The optional date picks the calendar day and the month key.
    ''' Otherwise the month key stays on the current month set while filling.
    ''' </summary>
    Public Function CarregadadosCargaHoraria(ByVal codigoaverificar As String, ByVal data As String) As Boolean
        If codigoaverificar = "" Then
            Return True
        End If
        Dim dadoscadastrohorario As New List(Of String)
        ' Raised for the whole load so that comboempresas_TextChanged ignores text changes caused
        ' by filling the controls.
        carregandocondicoes = True
        dadoscadastrohorario = classebuscacargahoraria.Retornadadoscargahorarias(codigoaverificar, tipobasedados, ConexaoClienteCrypt)
        If dadoscadastrohorario.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & codigoaverificar
            carregandocondicoes = False
            Return False
        End If
        ' A reply of three entries or fewer is a status: entry 0 is the kind, entry 1 the code or
        ' detail, entry 2 the error text. Any other kind clears the flag and returns False with no
        ' message.
        If dadoscadastrohorario.Count <= 3 Then
            Select Case dadoscadastrohorario(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados da Escala Mensal " & dadoscadastrohorario(2) & " - " & dadoscadastrohorario(1)
                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & dadoscadastrohorario(1)
            End Select
            carregandocondicoes = False
            Return False
        End If
        If PreenchedadosCargaHoraria(dadoscadastrohorario) Then
            ' A date that is not valid, such as the empty string passed by the navigation buttons,
            ' keeps the current-month key built in PreenchedadosCargaHoraria.
            If IsDate(data) Then
                calendario.SelectDate(CDate(data))
                ' Month key is two-digit month, four-digit year, then the schedule code, the same
                ' form as the key built while filling. For example, month 3 with code 12 gives
                ' "03", the year, then "12".
                lblcodigoescalapormes.Text = Format(CDate(data), "MMyyyy") & codigoaverificar
            End If
            FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Escala Mensal Carregado com Sucesso: " & dadoscadastrohorario(2)
            ' Loads the month-specific entries for the key now in lblcodigoescalapormes, so it
            ' must come after the key is set.
            preenchedadoscargapormes(lblcodigoescalapormes.Text)
            carregandocondicoes = False
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Copies a schedule record into the header controls by position: 0 code, 1 registration date,
    ''' 2 name, 3 active flag. It then builds the current month key and leaves the form read-only.
    ''' Every path returns True.
    ''' </summary>
    Private Function PreenchedadosCargaHoraria(ByVal listadadoshorario As List(Of String)) As Boolean

        lblcodigo.Text = listadadoshorario.Item(0)
        lbldatacadastro.Text = listadadoshorario.Item(1)
        txtnome.Text = listadadoshorario.Item(2)
        Dim ativo As String = listadadoshorario.Item(3)
        ' The active flag is accepted as text "True" or as numeric 1 or -1, so boolean columns
        ' stored as text or as numbers both mark the record active. Anything else selects the
        ' inactive option.
        If ativo = "True" Or ativo = "1" Or ativo = "-1" Then optativo0.Checked = True Else optativo1.Checked = True
        ' "0#" pads the month to two digits and "000#" pads the year to four. Because the month
        ' comes first, the key starts with the month.
        lblcodigoescalapormes.Text = Format(Now.Month, "0#") & Format(Now.Year, "000#") & lblcodigo.Text
        IniciaEmissaoCargaMes()
        FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Escala Mensal Carregado com Sucesso! (" & txtnome.Text & ")"
        carregandocondicoes = False
        Me.Text = "Cadastro de Escala Mensal - " & txtnome.Text
        Lblstatusescala.Text = "Somente Leitura"
        ' Inputs are locked after loading, matching the "Somente Leitura" status.
        ' CmdModificar_Click unlocks them.
        FuncoesPrincipais.TravarTxts(Me)
        Return True
    End Function

    Private Sub CmdAvancar_Click(sender As Object, e As EventArgs) Handles CmdAvancar.Click
        Dim codigoatual As String = lblcodigo.Text
        Dim codigoanterior As String = codigoatual
        Dim listadecodigos As New List(Of String)
        listadecodigos = classebuscacargahoraria.Retornalistadecodigoscadastradoscargahorarias(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        If listadecodigos.Count = 1 AndAlso Not IsNumeric(listadecodigos.Item(0)) Then
            If listadecodigos.Item(0) = "NAOENCONTRADO" Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                Exit Sub
            Else
                FrmTelaPrincipal.StatusServidor.Text = listadecodigos.Item(0)
                Exit Sub
            End If
        End If
        ' Mirrors the back button: the same status-reply check, then the code after the current
        ' one, and "Último Registro!" when the code does not change.
        codigoatual = FuncoesPrincipais.AvancarRegistro(listadecodigos, codigoatual)
        CarregadadosCargaHoraria(Int(codigoatual), "")
        If codigoanterior = codigoatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
            Exit Sub
        End If
    End Sub
    Private Sub Cmdnovocadastroturno_Click(sender As Object, e As EventArgs) Handles Cmdnovocadastroturno.Click
        NovocadastroTurno()
    End Sub
    ''' <summary>
    ''' Clears the shift (CH) editor for a new entry. The "Novo Cadastro" label marks the record as
    ''' not yet stored, and the transparent color button shows that no color is chosen yet.
    ''' </summary>
    Private Sub NovocadastroTurno()
        lblcodigoch.Text = "Novo Cadastro"
        txtch.Text = ""
        FrameCH.Visible = False
        txtentrada1.Text = ""
        txtsaida1.Text = ""
        txtentrada2.Text = ""
        txtsaida2.Text = ""

        FuncoesPrincipais.DesTravarTxts(Me)
        cmdselecionacor.BackColor = Color.Transparent
        txtentrada1.Focus()
    End Sub
    ''' <summary>
    ''' Shows the color dialog again until the user picks a color not reserved for the calendar or
    ''' cancels. A cancel leaves the button color and corselecionada unchanged.
    ''' </summary>
    Private Sub cmdselecionacor_Click(sender As Object, e As EventArgs) Handles cmdselecionacor.Click
        Dim cor As New ColorDialog()
        Do
            If cor.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            ' Colors are compared by ARGB value because Color equality also compares names, so a
            ' dialog color with the same value as a named color would not match it.
            Select Case cor.Color.ToArgb()
                ' Red is the color that cmdfolga_Click gives to a day off.
                Case Color.Red.ToArgb()
                    MsgBox("Atenção: A Cor VERMELHA é Utilizada para indicar FOLGA!" & vbCr & "Selecione Outra Cor.", vbInformation, nomeaplicativo)
                Case Color.White.ToArgb()
                    MsgBox("Atenção: A Cor BRANCA é Utilizada para indicar DIA NÂO CADASTRADO!" & vbCr & "Selecione Outra Cor.", vbInformation, nomeaplicativo)
                ' Yellow is the color that Preenchecalendarioferiados paints on holidays.
                Case Color.Yellow.ToArgb()
                    MsgBox("Atenção: A Cor AMARELA é Utilizada para indicar FERIADO!" & vbCr & "Selecione Outra Cor.", vbInformation, nomeaplicativo)
                Case Else
                    Exit Do
            End Select
        Loop
        cmdselecionacor.BackColor = cor.Color
        corselecionada = True
        txtentrada1.Focus()

    End Sub
    Private Sub cmdcalculatempo_Click(sender As Object, e As EventArgs) Handles cmdcalculatempo.Click
        MsgBox("Tempo Total a Ser Trabalhado: " & FuncoesGerais.Relatorios.tempototalasertrabalhadoch(txtentrada1.Text, txtsaida1.Text, txtentrada2.Text, txtsaida2.Text), vbInformation + vbOKOnly, nomeaplicativo)
    End Sub

    ''' <summary>
    ''' Saves the break interval in the editor. Permission 14 is required. A non-numeric code label,
    ''' as set by NovoCadastroPreassinalado, means insert; a numeric label means update that code.
    ''' </summary>
    Private Sub cmdadicionaintervalo_Click(sender As Object, e As EventArgs) Handles cmdadicionaintervalo.Click
        If verificaseusuariotempermissao(14) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation + vbOKOnly, "ACESSO NEGADO!")
            Exit Sub
        End If
        Dim classepassinalados As New zalratec.Dadospreassinalados
        If Not IsNumeric(lblcodigoassinalados.Text) Then
            ' The new code is one above the largest stored code. For example, if the largest is 7,
            ' the new interval is stored as 8.
            Dim codigomaiorassinalado As Integer = classepassinalados.RetornaMaiorcodigoCadastradoassinalados(tipobasedados, ConexaoClienteCrypt)
            codigomaiorassinalado = codigomaiorassinalado + 1
            ' The first argument is 1 here for an insert and 0 in the update call below. End time
            ' is passed before start time in both calls. A non-numeric return is treated as
            ' failure and leaves the editor as it is.
            Dim codigoNovoassinalado As String = classepassinalados.GravarPreassinalado(1, codigomaiorassinalado, txtdescricao.Text, txthorafim.Text, txthorainicio.Text, tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(codigoNovoassinalado) Then
                FrmTelaPrincipal.StatusServidor.Text = "Intervalo Gravado com Sucesso!"
                Preenchelistapreassinalados(listviewintervalos)
                ' NovoCadastroPreassinalado shows the editor frame, so the next two lines switch
                ' back to the list so the user sees the refreshed intervals.
                NovoCadastroPreassinalado()
                framecadinetrvalos.Visible = False
                framelistainstevalos.Visible = True
            End If
        Else
            Dim retornoingressoALteracao As String = classepassinalados.GravarPreassinalado(0, lblcodigoassinalados.Text, txtdescricao.Text, txthorafim.Text, txthorainicio.Text, tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(retornoingressoALteracao) Then
                FrmTelaPrincipal.StatusServidor.Text = "Intervalo ALTERADO com Sucesso!"
                Preenchelistapreassinalados(listviewintervalos)
                NovoCadastroPreassinalado()
                framecadinetrvalos.Visible = False
                framelistainstevalos.Visible = True
            End If
        End If
    End Sub

    Private Sub cmdlistaintervalos_Click(sender As Object, e As EventArgs) Handles cmdlistaintervalos.Click
        Preenchelistapreassinalados(listviewintervalos)
        NovoCadastroPreassinalado()
        framecadinetrvalos.Visible = False
        framelistainstevalos.Visible = True
    End Sub

    Private Sub cmdvoltaassinalados_Click(sender As Object, e As EventArgs) Handles cmdvoltaassinalados.Click
        framecadinetrvalos.Visible = True
        framelistainstevalos.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the double-clicked interval for editing. The columns hold code, description, start and
    ''' end in that order, and delete is enabled only here.
    ''' </summary>
    Private Sub listviewintervalos_DoubleClick(sender As Object, e As EventArgs) Handles listviewintervalos.DoubleClick
        If Not listviewintervalos.SelectedItems.Count = 0 Then
            Dim itemselecionado As New ListViewItem
            itemselecionado = listviewintervalos.SelectedItems(0)
            lblcodigoassinalados.Text = itemselecionado.Text
            txtdescricao.Text = itemselecionado.SubItems(1).Text
            txthorainicio.Text = itemselecionado.SubItems(2).Text
            txthorafim.Text = itemselecionado.SubItems(3).Text
            cmdexcluiintervalos.Enabled = True
            framecadinetrvalos.Visible = True
            framelistainstevalos.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Deletes the interval whose code is in the editor label after confirmation. The confirmation
    ''' text and the delete itself read the first selected row of the interval list, so a row must
    ''' still be selected.
    ''' </summary>
    Private Sub cmdexcluiintervalos_Click(sender As Object, e As EventArgs) Handles cmdexcluiintervalos.Click
        Dim classepassinalados As New zalratec.Dadospreassinalados
        epErro.Clear()
        Lblstatusescala.Text = "Excluíndo Registro"
        Dim localizar As String = lblcodigoassinalados.Text
        If classepassinalados.verificasecodigoassinaladosexiste(localizar, tipobasedados, ConexaoClienteCrypt) = False Then
            ' The error provider marks the list when the code is no longer stored, and nothing is
            ' deleted.
            epErro.SetError(listviewintervalos, "Registro Não Encontrado!")
        Else
            If MsgBox("Deseja realmente excluir o seguinte intevalo:" & vbCr & "Inicio: " & listviewintervalos.SelectedItems(0).SubItems(2).Text & " Fim: " & listviewintervalos.SelectedItems(0).SubItems(3).Text & "?", vbYesNo + vbQuestion, nomeaplicativo) = vbNo Then
                Exit Sub
            Else
                ' The list is refreshed even when the delete returns False, so it reflects what is
                ' stored.
                If classepassinalados.Excluirassinalado(CInt(listviewintervalos.SelectedItems(0).Text), tipobasedados, ConexaoClienteCrypt) Then
                    FrmTelaPrincipal.StatusServidor.Text = "Intervalo Pré-Assinalado Excluído com Sucesso!"
                End If
                Preenchelistapreassinalados(listviewintervalos)
                NovoCadastroPreassinalado()
                framecadinetrvalos.Visible = False
                framelistainstevalos.Visible = True
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        NovoCadastroPreassinalado()
    End Sub
    ''' <summary>
    ''' Resets the interval editor to a new entry. The non-numeric "Novo Cadastro" code makes the
    ''' next save an insert, and delete stays disabled until a stored interval is opened.
    ''' </summary>
    Private Sub NovoCadastroPreassinalado()
        lblcodigoassinalados.Text = "Novo Cadastro"
        txtdescricao.Text = ""
        txthorafim.Text = ""
        txthorainicio.Text = ""
        framecadinetrvalos.Visible = True
        framelistainstevalos.Visible = False
        txtdescricao.Focus()
        cmdexcluiintervalos.Enabled = False
    End Sub
    ''' <summary>
    ''' Loads one holiday by code using the same status-reply rule as the schedule loader. An empty
    ''' code returns True without loading anything.
    ''' </summary>
    Public Function Carregadadosferiados(ByVal codigoaverificar As String) As Boolean
        If codigoaverificar = "" Then
            Return True
        End If
        Dim dadosferiado As New List(Of String)

        dadosferiado = classebuscaferiados.Retornadadosferiados(codigoaverificar, tipobasedados, ConexaoClienteCrypt)

        If dadosferiado.Count <= 3 Then
            Select Case dadosferiado(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do Funcionário " & dadosferiado(2) & " - " & dadosferiado(1)
                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & dadosferiado(1)
            End Select
            Return False
        Else
            If PreenchedadosFeriados(dadosferiado) Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Feriado Carregado com Sucesso: " & dadosferiado(2)
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Copies a holiday record by position: 0 code, 1 date, 2 repeat flag, 3 reason. Entry 1 must
    ''' parse as a date because it also moves the second calendar to that day.
    ''' </summary>
    Private Function PreenchedadosFeriados(ByVal listadadosferiado As List(Of String)) As Boolean

        lblcodigoferiado.Text = listadadosferiado.Item(0)
        txtferiado.Text = listadadosferiado.Item(1)
        Dim repetir As String = listadadosferiado.Item(2)
        calendario2.SelectDate(CDate(listadadosferiado.Item(1)))
        txtmotivo.Text = listadadosferiado.Item(3)
        ' Only the exact text "True" checks the repeat box. Numeric forms such as "1" leave it
        ' unchecked.
        If repetir = "True" Then
            chkrepetir.Checked = True
        Else
            chkrepetir.Checked = False
        End If

        FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Feriado Carregado com Sucesso! (" & txtnome.Text & ")"
        Me.Text = "Cadastro do Feriado - " & txtmotivo.Text
        FuncoesPrincipais.TravarTxts(Me)

        Return True
    End Function

    ''' <summary>
    ''' Loads one shift (CH) by code. The empty string and "XXXX" both mean nothing to load and
    ''' return True.
    ''' </summary>
    Public Function Carregadadosturnos(ByVal codigoaverificar As String) As Boolean
        If codigoaverificar = "" Or codigoaverificar = "XXXX" Then
            Return True
        End If
        Dim dadosturno As New List(Of String)

        ' A specific code asks for one shift. CarregaListaCH passes an empty code to get every
        ' shift.
        dadosturno = classebuscahorarios.Retornadadoshorarios(codigoaverificar, tipobasedados, ConexaoClienteCrypt, False)

        If dadosturno.Count <= 3 Then
            Select Case dadosturno(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do TURNO " & dadosturno(2) & " - " & dadosturno(1)
                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & dadosturno(1)
            End Select
            Return False
        Else
            If Preenchedadosturnos(dadosturno) Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro de turno Carregado com Sucesso: " & dadosturno(2)
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Shift record layout: 0 code, 1 CH name, 2 HTML color text, 3 to 6 first entry, first exit,
    ''' second entry and second exit. FromHtml accepts "#RRGGBB" or a known color name.
    ''' </summary>
    Private Function Preenchedadosturnos(ByVal listadadosturno As List(Of String)) As Boolean

        lblcodigoch.Text = listadadosturno.Item(0)
        txtch.Text = listadadosturno.Item(1)
        Dim cor As Color = ColorTranslator.FromHtml(listadadosturno.Item(2))
        cmdselecionacor.BackColor = cor
        txtentrada1.Text = listadadosturno.Item(3)
        txtsaida1.Text = listadadosturno.Item(4)
        txtentrada2.Text = listadadosturno.Item(5)
        txtsaida2.Text = listadadosturno.Item(6)
        FrameCH.Visible = True

        FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Turno(CH) Carregado com Sucesso! (" & txtch.Text & ")"
        Me.Text = "Cadastro do Turno (CH) - " & txtch.Text
        LblStatusturnos.Text = "Somente Leitura"
        FuncoesPrincipais.TravarTxts(Me)
        Return True
    End Function
    ''' <summary>
    ''' Paints every holiday of the given month yellow with the "FER." tag. It reads listaferiados,
    ''' so CarregaListaCH must have filled that list first.
    ''' </summary>
    Public Sub Preenchecalendarioferiados(ByVal mes As Integer, ByVal ano As Integer, ByVal calendario As Object)
        FrmTelaPrincipal.StatusServidor.Text = "Carregando Feriados no Mês " & mes & "/" & ano
        ' Lets the window repaint so the loading message appears before the loop runs.
        Application.DoEvents()
        For i = 1 To 31 Step 1
            'montando strings de datas separadas para cada dia do mês e ano
            Dim diasimples As String = Format(i, "0#") & "/" & Format(mes, "0#") & "/" & ano
            ' Day numbers that do not exist in the month fail IsDate and are skipped. For month 2
            ' of a non-leap year, days 29 to 31 are dropped. The day/month/year text relies on a
            ' culture that reads dates in that order.
            If IsDate(diasimples) Then
                If Relatorios.Verificasedataeferiadonalista(CDate(diasimples), listaferiados) = True Then
                    selecionadiacalendario(calendario, CDate(diasimples), Color.Yellow, "FER.", 0)
                End If
            End If
        Next
        FrmTelaPrincipal.StatusServidor.Text = "Feriados Carregados com Sucesso."
    End Sub

    ''' <summary>
    ''' Opens the schedule creation wizard. It unlocks the inputs, loads the shift list into
    ''' ListaCH2, sets the end date to 31 December of the current year and swaps the main frame for
    ''' the wizard frame.
    ''' </summary>
    Private Sub cmdassistente_Click(sender As Object, e As EventArgs) Handles cmdassistente.Click
        FuncoesPrincipais.DesTravarTxts(Me)
        CarregaListaCH(ListaCH2)
        Lblstatusescala.Text = "Assistente de Criação de Escala"
        txtdatafinal.Text = "31/12/" & Now.Year
        frameprincipal.Visible = False
        FrameAssistenteCriacao.Visible = True
    End Sub

    Private Sub listaferias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listaferias.SelectedIndexChanged
    End Sub

    Private Sub listaferias_DoubleClick(sender As Object, e As EventArgs) Handles listaferias.DoubleClick
        VisualizarFerias()
    End Sub

    Private Sub cmdcancelafer_Click(sender As Object, e As EventArgs) Handles cmdcancelafer.Click
        ToolStrip.Enabled = True
        framecodigointerno.Visible = True
        frameperiodoferias.Visible = True
        frameferiascadastradas.Visible = False
    End Sub

    Private Sub cmdfolga_Click(sender As Object, e As EventArgs) Handles cmdfolga.Click
        ' A day off uses red and shift code "0000", which is why red is refused in the color
        ' picker.
        piccor.BackColor = Color.Red
        lblch.Text = "0000"
    End Sub

    ''' <summary>
    ''' Copies the "select all" state onto every employee row.
    ''' </summary>
    Private Sub chkselecionatodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkselecionatodos.CheckedChanged
        Dim contador As Integer
        For contador = 0 To listafuncionarios.Items.Count - 1 Step 1
            listafuncionarios.Items.Item(contador).Checked = chkselecionatodos.Checked
        Next
    End Sub

    Private Sub chkescolhesetor_CheckedChanged(sender As Object, e As EventArgs) Handles chkescolhesetor.CheckedChanged
        If chkescolhesetor.Checked = True Then
            combosetor.Enabled = True
        Else
            combosetor.Enabled = False
        End If
    End Sub

    Private Sub comboempresas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboempresas.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Reloads the employee list for the chosen company, unless a schedule is loading.
    ''' </summary>
    Private Sub comboempresas_TextChanged(sender As Object, e As EventArgs) Handles comboempresas.TextChanged
        If carregandocondicoes = True Then Exit Sub
        ' The combo text is expected as "<something> - <name>": InStr finds the first dash and Mid
        ' starts two characters later to skip the dash and the space. For example, "3 - North" has
        ' the dash at 3, so the name starts at 5 and is "North".
        Dim posicaotraco As Integer = InStr(comboempresas.Text, "-")
        Dim nomeempresa As String = Mid(comboempresas.Text, posicaotraco + 2)
        FuncoesPrincipais.CarregaListaFuncionarios(listafuncionarios, nomeempresa, "")
        lblnumfuncionarios.Text = CStr(listafuncionarios.Items.Count)
        ' Setting False then True makes CheckedChanged fire even when the box was already checked,
        ' so every newly loaded employee ends up checked.
        chkselecionatodos.Checked = False
        chkselecionatodos.Checked = True

    End Sub

    Private Sub cmdsai_Click(sender As Object, e As EventArgs) Handles cmdsai.Click
        Me.Close()
    End Sub

    Private Sub CmdLocalizar_Click(sender As Object, e As EventArgs) Handles CmdLocalizar.Click
        FrmTelaPrincipal.ChamJanelaLocalizacao(6, Me, 0, False)
    End Sub

    ''' <summary>
    ''' Enters edit mode for the loaded schedule by clearing errors, unlocking the inputs and
    ''' focusing the name.
    ''' </summary>
    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        epErro.Clear()
        Lblstatusescala.Text = "Modificando Registro"
        FuncoesPrincipais.DesTravarTxts(Me)
        txtnome.Focus()
    End Sub

    Private Sub CmdRecarregalistaCH_Click(sender As Object, e As EventArgs) Handles CmdRecarregalistaCH.Click
        CarregaListaCH(listach)
    End Sub
    ''' <summary>
    ''' Fills the given list view with every shift and reloads the shared lists. These are all
    ''' shifts, the month entries for the current schedule code and all holidays. It then sets the
    ''' calendar to today and paints this month's holidays. ListaCH2 is always cleared here,
    ''' whichever list is passed.
    ''' </summary>
    Private Sub CarregaListaCH(ByVal listach As ListView)
        listach.Items.Clear()
        ListaCH2.Items.Clear()
        listahorariostmp.Clear()
        listahorariostmp = classebuscahorarios.Retornadadoshorarios("", tipobasedados, ConexaoClienteCrypt, False)
        listaescalapormes.Clear()
        listaescalapormes = classebuscacargapormes.Retornadadoscargapormes(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
        listaferiados.Clear()
        listaferiados = classebuscaferiados.Retornadadosferiados("", tipobasedados, ConexaoClienteCrypt)
        If listahorariostmp.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Não há Horários Cadastrados (CH)"
        Else
            listach.Items.Clear()
            ' Each shift takes seven consecutive entries (code, name, color, two entry/exit
            ' pairs), so the step is 7. For 21 entries, rows start at 0, 7 and 14.
            For i = 0 To listahorariostmp.Count - 1 Step +6 + 1
                Dim itemch As New ListViewItem
                itemch.Text = listahorariostmp.Item(i)
                itemch.SubItems.Add(listahorariostmp.Item(i + 1))
                Dim corescolhida As String = listahorariostmp.Item(i + 2)
                ' An empty color adds no color column and leaves the default row color. The entry
                ' and exit columns then shift one place left.
                If Not corescolhida = "" Then
                    itemch.SubItems.Add(corescolhida)
                    Dim cor As Color = ColorTranslator.FromHtml(corescolhida)
                    itemch.BackColor = cor
                End If
                itemch.SubItems.Add(listahorariostmp.Item(i + 3))
                itemch.SubItems.Add(listahorariostmp.Item(i + 4))
                itemch.SubItems.Add(listahorariostmp.Item(i + 5))
                itemch.SubItems.Add(listahorariostmp.Item(i + 6))
                listach.Items.Add(itemch)
            Next
            calendario.SelectDate(Now)
            FuncoesGerais.Preenchelistaferiadosmes(Now.Month, Now.Year, listaferiados, calendario)
            ' The last row is scrolled into view and selected, so after a load a row is always
            ' selected when the list is not empty.
            listach.Items.Item(listach.Items.Count - 1).EnsureVisible()
            listach.Items.Item(listach.Items.Count - 1).Selected = True
        End If
    End Sub

    Private Sub listach_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listach.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Each header click flips the sort direction, and a new comparer sorts by the clicked column
    ''' in that direction.
    ''' </summary>
    Private Sub listach_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles listach.ColumnClick
        If listach.Sorting = SortOrder.Ascending Then
            listach.Sorting = SortOrder.Descending
        Else
            listach.Sorting = SortOrder.Ascending
        End If
        listach.ListViewItemSorter = New ListViewItemComparer(e.Column, listach.Sorting)
    End Sub

    ''' <summary>
    ''' Moves the selection one row down. With no selection the start index is 0, so the second row
    ''' is chosen. On the last row nothing changes.
    ''' </summary>
    Private Sub cmdchbaixo_Click(sender As Object, e As EventArgs) Handles cmdchbaixo.Click
        Dim registroatual As Integer = 0
        If listach.Items.Count > 0 Then
            If listach.SelectedItems.Count > 0 Then
                registroatual = listach.SelectedItems.Item(0).Index
            End If
            If registroatual < (listach.Items.Count - 1) Then
                listach.SelectedItems.Clear()
                listach.FullRowSelect = True
                listach.Focus()
                listach.Items.Item(registroatual + 1).Selected = True
                ' Keeps the highlight visible after focus moves to another control.
                listach.HideSelection = False

                chselecionado()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Applies the selected shift to the editor: its row color goes to the three color previews,
    ''' and its name (column 1) goes to both CH labels. Reading column 1 needs a selected row. With
    ''' none, the color stays the default empty color.
    ''' </summary>
    Private Sub chselecionado()
        framecomandos.Enabled = True
        cmdcalculach.Enabled = True
        listach.Enabled = True
        lblclique.Visible = False
        Dim cor As Color
        If listach.SelectedItems.Count > 0 Then
            cor = listach.SelectedItems(0).BackColor
        End If
        piccor.BackColor = cor
        piccor2.BackColor = cor
        picfator1.BackColor = cor
        lblch.Text = listach.SelectedItems(0).SubItems(1).Text
        lblcodigochescalafator1.Text = lblch.Text
        epErro.Clear()
    End Sub
    ''' <summary>
    ''' Same as chselecionado but reads the wizard's shift list, ListaCH2.
    ''' </summary>
    Private Sub chselecionado2()
        ListaCH2.Enabled = True
        Dim cor As Color
        If ListaCH2.SelectedItems.Count > 0 Then
            cor = ListaCH2.SelectedItems(0).BackColor
        End If
        piccor.BackColor = cor
        piccor2.BackColor = cor
        picfator1.BackColor = cor
        lblch.Text = ListaCH2.SelectedItems(0).SubItems(1).Text
        lblcodigochescalafator1.Text = lblch.Text
        epErro.Clear()
    End Sub
    ''' <summary>
    ''' Moves the selection one row up. On the first row, or with no selection, nothing changes.
    ''' </summary>
    Private Sub cmdchcima_Click(sender As Object, e As EventArgs) Handles cmdchcima.Click
        Dim registroatual As Integer = 0
        If listach.Items.Count > 0 Then
            If listach.SelectedItems.Count > 0 Then
                registroatual = listach.SelectedItems.Item(0).Index
            End If
            If registroatual > 0 Then
                listach.SelectedItems.Clear()
                listach.FullRowSelect = True
                listach.Focus()
                listach.Items.Item(registroatual - 1).Selected = True
                listach.HideSelection = False
                chselecionado()
            End If
        End If
    End Sub
    Private Sub listach_Click(sender As Object, e As EventArgs) Handles listach.Click
        chselecionado()
    End Sub

    ''' <summary>
    ''' The shift frame is shown again after saving, since NovocadastroTurno hides it.
    ''' </summary>
    Private Sub cmdsalvarturno_Click(sender As Object, e As EventArgs) Handles cmdsalvarturno.Click
        SalvarRegistroTurno()
        FrameCH.Visible = True
    End Sub
End Class
