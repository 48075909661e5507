' Handles the time-clock menus, toolbar buttons and status-bar labels of the main MDI window, and
' runs a daily time-clock alert. Most window openers follow one pattern: check a permission number
' with verificaseusuariotempermissao, build a new child form with this window as MdiParent, bump
' m_ChildFormNumber, set the title and tab, then show and focus it. The alert path starts in
' iniciacontroladordealertas, which stores the next alert time in proximoalerta and starts
' tempoalerta. Each tick of tempoalerta arms the temporegressivo countdown in the last 30 seconds
' and runs executaitensalertaponto once in the matching minute. The relay opened there through
' SerialPort1 is stopped and closed later by temporizadordispositivo, and StatusServidor.Text is
' the shared status line for all of these steps.
Imports Newtonsoft.Json
Imports zalratec
Imports System
Imports System.Threading
Imports System.Net.WebClient
Imports System.Web

Partial Public Class FrmTelaPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        ' Closes every MDI child of this window; the main form itself stays open.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub ToolStripMenuItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        ' Mirrors the menu item's check state onto the status strip, so the strip's visibility
        ' follows whatever Checked holds once the click is processed.
        If ToolStripMenuItem16.Checked = True Then
            Me.StatusStrip.Visible = True
        Else
            Me.StatusStrip.Visible = False
        End If
    End Sub

    Private Sub CadastroDaEmpresaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CadastroDaEmpresaToolStripMenuItem.Click
        ' The company form is opened first, and VoltarRegistroEmpresas then runs on the
        ' FrmCadEmpresas default instance, so it acts on the window that JanelaCadastroEmpresas
        ' just set up.
        JanelaCadastroEmpresas("", True)
        Call FrmCadEmpresas.VoltarRegistroEmpresas()


    End Sub

    Private Sub CmdcontroleAgendamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdcontroleAgendamentos.Click
        Call JanelaAgendamento(Now, "")
    End Sub

    Private Sub ToolStripMenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem30.Click
        FrmSobre.Show()
    End Sub


    Private Sub CmdCadastroServicos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCadastroServicos.Click
        JanelaCarregadadosservico("")
    End Sub


    Private Sub CadastroDeFuncionáriosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CadastroDeFuncionáriosToolStripMenuItem.Click
        JanelaCarregadadosFuncionario("")
    End Sub


    Private Sub TrocarDeUsuárioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrocarDeUsuárioToolStripMenuItem.Click
        ' Restarts the whole process, so the user goes back through the program's start-up and
        ' login instead of swapping users inside this session.
        Application.Restart()
    End Sub

    Private Sub ControleDePontoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControleDePontoToolStripMenuItem.Click
        chamatelaconfiguracoes(1)
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        JanelaRecepcaoBiometrica(False)
    End Sub

    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        JanelaFerramentasdoPonto("", 1)

    End Sub
    ''' <summary>
    ''' tipo is a String, but the callers pass Integer literals such as 0 or 1, which Visual Basic
    ''' converts to "0" or "1" before the Case comparisons. The form is created and counted before
    ''' the permission check, so a refused request still increments m_ChildFormNumber even though it
    ''' never shows the form. Any tipo outside "0" to "3" skips every case and shows the form
    ''' untouched.
    ''' </summary>
    Function JanelaFerramentasdoPonto(codigo As String, ByVal tipo As String, Optional ByVal datamarcada As DateTime = Nothing) As Boolean
        Dim ChildForm As New FrmFerramentasdoPonto
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        Select Case tipo
            Case "0"
                ' Case "0" only checks permission 39 and sets the title; the tab shown is whatever
                ' the form selects by default.
                If verificaseusuariotempermissao(39) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

                    Return False
                End If

                ChildForm.Text = "Ponto em Tempo Real"
            Case "1"
                ' Permission 15 guards the marking tab at index 1. When an employee code is given,
                ' the form is shown early, before the code, date and marks are filled in, so the
                ' calendar and loading routine run on a form that is already live.
                If verificaseusuariotempermissao(15) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

                    Return False
                End If
                ChildForm.TabFerramentas.SelectedIndex = 1
                If codigo <> "" Then

                    ChildForm.Show()

                    ChildForm.txtcodfuncionario.Text = codigo
                    ' datamarcada is a DateTime, so the default value Nothing becomes DateTime's
                    ' zero date rather than a null reference, and this block runs for every call
                    ' that has a non-empty codigo.
                    If Not IsNothing(datamarcada) Then
                        ChildForm.calendario.SelectDate(datamarcada)
                        ChildForm.lbldata.Text = Format(datamarcada, "dd/MM/yyyy")
                        ' Runs after the code, calendar date and date label are set, so the marks
                        ' it loads match the chosen employee and day.
                        ChildForm.carregamarcacoesvalidasegeral(False)
                    End If
                End If
            Case "2"
                ' Permission 80 guards the justification tab at index 2; a given code is passed to
                ' CarregadadosJustificativa so the tab opens filled in for that record.
                If verificaseusuariotempermissao(80) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

                    Return False
                End If
                ChildForm.Text = "Apresentação de Justificativa"
                ChildForm.TabFerramentas.SelectedIndex = 2
                If codigo <> "" Then
                    ChildForm.CarregadadosJustificativa(codigo)
                End If
                ChildForm.txtcodfuncionario2.Focus()
            Case "3"
                ' Permission 136 guards the hours-bank tab at index 3; only the focus is set here,
                ' and the employee code is left for the user to type.
                If verificaseusuariotempermissao(136) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

                    Return False
                End If
                ChildForm.Text = "Banco de Horas"
                ChildForm.TabFerramentas.SelectedIndex = 3
                ChildForm.Txtcodfuncionario3.Focus()
        End Select
        ' Common end for all the cases that were allowed: the form is shown again (harmless if it
        ' is already visible) and focused, and True tells the caller the window opened.
        ChildForm.Show()
        ChildForm.Focus()
        Return True
    End Function

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        JanelaCarregadadosFuncionario("")

    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Returns to the welcome form: it is shown first, its automatic collection mode is
        ' cancelled, and then this main window closes.
        FrmBoasVindas.Show()
        FrmBoasVindas.Cancelamodocoletaauto()
        Me.Close()

    End Sub

    Private Sub Cmrelatoriodeponto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmrelatoriodeponto.Click
        Call JanelaRelatoriosFuncionarios(0)
    End Sub
    ''' <summary>
    ''' carregandocondicoes stays True while the report form is being set up and is cleared after it
    ''' is focused, or when the permission is refused.
    ''' </summary>
    Private Sub JanelaRelatoriosFuncionarios(tiporelatorio As Integer)
        ' The flag is raised before the form is built so that code which reads carregandocondicoes
        ' can see that setup is still in progress; every refusal path below lowers it again before
        ' leaving.
        carregandocondicoes = True
        Dim ChildForm As New FrmJanelaRelatoriosFuncionarios
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Relatórios de Funcionários"
        ' Each case needs its own permission number and picks a tab. The case number does not
        ' always equal the tab index: case 3 selects tab 4, case 4 selects tab 3, and case 5
        ' reuses tab 0 but shows frameanalisahe instead of frameopcoes01.
        Select Case tiporelatorio
            Case 0 'ESPELHO DE PONTO
                If verificaseusuariotempermissao(40) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    carregandocondicoes = False
                    Exit Sub
                End If

                ' Show comes before the frames and tab are set, so these changes apply to a window
                ' that is already visible.
                ChildForm.Show()
                ChildForm.Text = "Relatório Espelho de Ponto"
                ChildForm.frameprincipal.Visible = True
                ChildForm.frameopcoes01.Visible = True
                ChildForm.TabERelatorios.SelectedIndex = 0
            Case 1 'Relatório Geral de Marcações
                If verificaseusuariotempermissao(50) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    carregandocondicoes = False
                    Exit Sub
                End If

                ChildForm.Show()
                ChildForm.Text = "Relatório Geral de Marcações de Ponto"
                ChildForm.frameprincipal.Visible = True
                ChildForm.frameopcoes01.Visible = True
                ChildForm.TabERelatorios.SelectedIndex = 1
            Case 2
                ' Cases 2, 4 and 5 all use permission 41, so one grant opens the vacation,
                ' adjusted-marks and overtime reports together.
                If verificaseusuariotempermissao(41) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    carregandocondicoes = False
                    Exit Sub
                End If

                ChildForm.Show()
                ChildForm.Text = "Relatório de Férias por Período"
                ChildForm.frameprincipal.Visible = True
                ChildForm.frameopcoes01.Visible = True
                ChildForm.TabERelatorios.SelectedIndex = 2
            Case 3
                If verificaseusuariotempermissao(43) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    carregandocondicoes = False
                    Exit Sub
                End If

                ChildForm.Show()
                ChildForm.Text = "Relatório de Dados de Funcionários"
                ChildForm.frameprincipal.Visible = True
                ChildForm.frameopcoes01.Visible = True
                ChildForm.TabERelatorios.SelectedIndex = 4
            Case 4
                If verificaseusuariotempermissao(41) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    carregandocondicoes = False
                    Exit Sub
                End If

                ChildForm.Show()
                ChildForm.Text = "Relatório de Marcações Ajustadas"
                ChildForm.frameprincipal.Visible = True
                ChildForm.frameopcoes01.Visible = True
                ChildForm.TabERelatorios.SelectedIndex = 3
            Case 5 'Horas extras
                If verificaseusuariotempermissao(41) = False Then
                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    carregandocondicoes = False
                    Exit Sub
                End If

                ChildForm.Show()
                ChildForm.Text = "Relatório Detalhado de Horas Extras"
                ChildForm.frameprincipal.Visible = True
                ChildForm.frameanalisahe.Visible = True
                ChildForm.TabERelatorios.SelectedIndex = 0
        End Select
        ' A tiporelatorio that matches no case leaves the form built and parented but never shown,
        ' and only focuses it.
        ChildForm.Focus()

        carregandocondicoes = False


    End Sub

    Private Sub Mnucadastroferias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnucadastroferias.Click

        ' Each of these menu handlers calls JanelaControleCargaHoraria with empty texts and a
        ' different mode number (3, 2, 1, 0) to pick which view opens.
        JanelaControleCargaHoraria("", 3, "")

    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        JanelaControleCargaHoraria("", 2, "")

    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        JanelaControleCargaHoraria("", 1, "")

    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        JanelaControleCargaHoraria("", 0, "")

    End Sub

    Private Sub MnucadastroEmpresas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnucadastroEmpresas.Click
        JanelaCadastroEmpresas("", False)

    End Sub

    Private Sub Cmdfecharsistema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmdfecharsistema.Click
        ' Only a Yes answer ends the application; No leaves everything open.
        If MsgBox("Deseja realmente ENCERRAR O SISTEMA?", vbQuestion _
       + vbYesNo, nomeaplicativo) = vbYes Then Application.Exit()


    End Sub

    Private Sub SetoresDaEmpresaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetoresDaEmpresaToolStripMenuItem.Click
        JanelaCadastroSubCadastros(5) 'Setores
    End Sub

    Function JanelaCadastroSubCadastros(ByVal tipo As Integer) As Boolean
        ' One permission, number 7, guards every sub-register type, so the tipo value (5 sectors,
        ' 11 justification reasons, 17 adjustment reasons) never changes who may open it.
        If verificaseusuariotempermissao(7) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

            Return False
        End If

        Dim ChildForm As New FrmSubCadastros
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Sub-cadastros"
        ' JanelaSubcadastros configures the form for the requested type before Show, so the window
        ' appears already set to that register.
        ChildForm.JanelaSubcadastros(tipo)
        ChildForm.Show()

        ChildForm.Focus()

        Return True


    End Function

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Shows the welcome form, closes this window, then opens the multi-company options on the
        ' welcome form's default instance, which is still alive after this form closes.
        FrmBoasVindas.Show()

        Me.Close()
        FrmBoasVindas.AbrirOpcoesModoMultiempresas()


    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        Call Chamajanelaajuda(1)

    End Sub

    ''' <summary>
    ''' Works on the FrmSobre default instance, so repeated calls reuse one help window and only
    ''' change its title and tab. Callers use tab 0 for contents, 1 for the index and updates, 2 for
    ''' support and 3 for compatible biometric readers.
    ''' </summary>
    Public Sub Chamajanelaajuda(ByVal opcao As Integer)
        FrmSobre.Text = "Ajuda do " & nomeaplicativo
        FrmSobre.Tabopcoesajuda.SelectedIndex = opcao
        FrmSobre.Show()
        FrmSobre.Focus()
    End Sub
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Call Chamajanelaajuda(2)

        ' Runs after the help window is on tab 2, so the support contact starts from that tab.
        FrmSobre.ContactarSuporte()

    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Call Chamajanelaajuda(0)

    End Sub

    Private Sub COLETADEPONTOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COLETADEPONTOToolStripMenuItem.Click
        Call JanelaRecepcaoBiometrica(False)

    End Sub

    Private Sub MenuStripPontoDigital_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStripPontoDigital.ItemClicked

    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Both menu items pass Now as the date; for tipo "0" the date is not used, and for tipo
        ' "1" it is only used when an employee code is also given, which is never the case from
        ' these handlers.
        Call JanelaFerramentasdoPonto("", 0, Now)

    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Call JanelaFerramentasdoPonto("", 1, Now)

    End Sub

    Private Sub ApresentaçãoDeJustificativaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApresentaçãoDeJustificativaToolStripMenuItem.Click
        JanelaFerramentasdoPonto("", 2)

    End Sub

    Private Sub StatusServidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusServidor.Click
        ' Opens the path that follows the "Caminho:" label in the status text. Mid starts 9
        ' characters past the match, skipping the 8-letter label and the one character after it;
        ' for "Caminho: C:\dados", InStr returns 1 and Mid from 10 yields "C:\dados". Text without
        ' the label does nothing.
        Dim sonome As Integer = InStr(StatusServidor.Text, "Caminho:")
        If sonome > 0 Then
            Process.Start(Mid(StatusServidor.Text, sonome + 9))
        End If

    End Sub

    Private Sub StatusServidor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusServidor.TextChanged
        ' Copies the not-found message into the biometric reception window's status label, and
        ' DoEvents lets that label repaint right away during the collection.
        If StatusServidor.Text = "Funcionário Não Localizado" Then

            RecepcaoBiometrica.lblstatus.Text = "Funcionário Não Localizado"
            Call DoEvents()
        End If

    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Call JanelaRelatoriosFuncionarios(0)

    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Call JanelaRelatoriosFuncionarios(1) 'geral

    End Sub

    Private Sub PontoDigitalNaInternetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PontoDigitalNaInternetToolStripMenuItem.Click
        Process.Start("https://www.pontodigital-sistemas.example/pontodigital/index.aspx")

    End Sub

    Private Sub LeitoresBiométricosCompatíveisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeitoresBiométricosCompatíveisToolStripMenuItem.Click
        Call Chamajanelaajuda(3)


    End Sub

    Private Sub IntervalosPréassinaladosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call JanelaControleCargaHoraria("", 4, "")

    End Sub

    Private Sub mnuutilitarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuutilitarios.Click
        Call JanelaUtilitarios(0)
    End Sub


    Function JanelaUtilitarios(ByVal tipo As Integer) As Boolean
        ' Permission 131 guards all utilities tabs; tipo is used directly as the tab index (0 from
        ' the utilities menu, 1 from the AFD import menu).
        If verificaseusuariotempermissao(131) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

            Return False
        End If


        Dim ChildForm As New FrmMensagens
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Utilitários"
        ChildForm.CarbonCarregando1.Visible = False
        ' The form's own JanelaUtilitarios setup runs before the tab is selected and before Show,
        ' so the chosen tab is the one visible at first paint.
        ChildForm.JanelaUtilitarios()

        ChildForm.TabUtilitarios.SelectedIndex = tipo
        ChildForm.Show()

        ChildForm.Focus()
        Return True

    End Function

    Private Sub LblModoOFFLINE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblModoOFFLINE.Click
        ' If the employer check fails, control goes back to the welcome form and this window
        ' closes, so none of the online controls are re-enabled.
        If FrmBoasVindas.VerificarStatusEmpregador(ConexaoClienteCNPJ) = False Then
            FrmBoasVindas.Show()
            Me.Close()
            Exit Sub
        End If


        ' Reloads the logged user's permissions from the database. A list of more than five
        ' entries is treated as proof that the connection works; five or fewer counts as failure
        ' and only the status text changes.
        listapermissoesdousuario = classebuscausuarios.Retornalistapermissoesdousuario(CodigoUsuarioLogado, tipobasedados, ConexaoClienteCrypt)

        If listapermissoesdousuario.Count > 5 Then
            Me.LblModoOFFLINE.Visible = False
            ' Re-enables every toolbar item, walking indices 0 to Count - 1, and shows the main
            ' menu again, leaving the offline state.
            For p As Integer = 0 To Me.BarraFerramentasPontoDigital.Items.Count - 1 Step 1
                Me.BarraFerramentasPontoDigital.Items(p).Enabled = True

            Next

            Me.MenuStripPontoDigital.Visible = True

            StatusServidor.Text = "Status Atualizado com Sucesso! Modo ONLINE ativo!"
        Else
            StatusServidor.Text = "Não foi possível atualizar o status! Verifique sua Conexão!"

        End If


    End Sub

    Private Sub Mnuimportaafd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnuimportaafd.Click
        Call JanelaUtilitarios(1)

    End Sub

    Private Sub Mnurrelatorioferias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnurrelatorioferias.Click
        Call JanelaRelatoriosFuncionarios(2)
    End Sub

    Private Sub BancoDeHorasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BancoDeHorasToolStripMenuItem.Click
        Call JanelaFerramentasdoPonto("", 3, Now)

    End Sub

    Private Sub Chkverificatualizacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkverificatualizacao.CheckedChanged
        If Me.Chkverificatualizacao.Checked Then
            ' Stores the update-check choice under option 9011 in the configuration kept under
            ' App_Path, so the choice persists across runs.
            Configuracoes.Gravar_opcao_padrao("9011", True, App_Path())
        Else
            Configuracoes.Gravar_opcao_padrao("9011", False, App_Path())
        End If
    End Sub

    Private Sub cmdatualiza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdatualiza.Click
        Call Chamajanelaajuda(1)
        ' Opens the help window on tab 1 first, so the update runs from that tab.
        FrmSobre.AtualizaSistema()

    End Sub

    Private Sub cmdagoranao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdagoranao.Click
        Me.Frameverificaatualizacao.Visible = False
        ' Dismissing the update notice shows the Google Play panel only while periodoteste is
        ' True.
        If periodoteste = True Then
            Me.FrameGooglePlay.Visible = True
        End If
    End Sub

    Private Sub MotivosDeJustificativasOutrosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotivosDeJustificativasOutrosToolStripMenuItem.Click
        JanelaCadastroSubCadastros(11)

    End Sub

    Private Sub MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotivosDeAjusteDePontoIncluirDesconsiderarToolStripMenuItem.Click
        JanelaCadastroSubCadastros(17) 'justificativa de altera
    End Sub



#Region "CONTROLADOR DE ALERTAS DE PONTOS"
    ''' <summary>
    ''' Must run before the alert timer does anything useful: it stores the first alert time in
    ''' proximoalerta and starts tempoalerta, whose ticks read that value.
    ''' </summary>
    Public Sub iniciacontroladordealertas()
        StatusAlerta.Visible = True
        proximoalerta = retornaproximohorarioalerta(False)
        tempoalerta.Start()

    End Sub
    Private Sub tempoalerta_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tempoalerta.Tick
        'pega a hora de agora e verifica se é a proxima hora
        If proximoalerta = "" Then
            tempoalerta.Stop()
            Exit Sub
        End If
        If Not IsDate(proximoalerta) Then
            tempoalerta.Stop()
            Exit Sub
        End If

        Dim dataagora As Date = Now()
        Dim dataproximoalerta As Date = Convert.ToDateTime(proximoalerta)
        ' A time already past today is moved to tomorrow. For example, if proximoalerta parses to
        ' 07:30 today and it is now 08:00, the label shows 07:30 on the next day.
        If dataproximoalerta < dataagora Then
            dataproximoalerta = dataproximoalerta.AddDays(1)
        End If
        StatusAlerta.Text = "Alerta Ativado! Próximo Alerta: " & Format(dataproximoalerta, "dd/MM/yyyy HH:mm:ss")

        ' Seconds left until the alert; at 30 or fewer the countdown timer is switched on. Later
        ' ticks set Enabled to True again, which has no effect once it is running.
        Dim intervalototal As Long = DateDiff("s", dataagora, dataproximoalerta)
        If intervalototal <= 30 Then
            temporegressivo.Enabled = True
        End If

        Dim proximoalertatexto As String = Format(dataproximoalerta, "HH:mm")
        Dim agoratexto As String = Format(dataagora, "HH:mm")
        ' Matching on HH:mm means the alert fires during the whole matching minute. alertaativado
        ' makes it fire only once even if tempoalerta ticks several times in that minute, and the
        ' flag is cleared once the minute no longer matches.
        If proximoalertatexto = agoratexto And alertaativado = False Then
            alertaativado = True
            StatusAlerta.Text = "Executando Alerta de Ponto..."
            executaitensalertaponto()
            ' The next alert is computed right after running the items, so later ticks count down
            ' to the new time.
            proximoalerta = retornaproximohorarioalerta(False)
        End If
        If proximoalertatexto <> agoratexto Then
            alertaativado = False
        End If

    End Sub
    Private Sub executaitensalertaponto()

        'SE ATIVADOS VERIFICA AS CONFIGURAÇÕES

        Dim myportatempodispositivo As String = ""
        ' Options 45601 to 45604 are read as flags for, in order, relay trigger, opening the
        ' collection window, playing a sound and closing the collection window. The same keys are
        ' read again below as integers or texts, holding different settings.
        Dim ativaacionamentodispositivo As Boolean = Configuracoes.Retorna_opcao_padrao("45601", App_Path)
        Dim coletaativada As Boolean = Configuracoes.Retorna_opcao_padrao("45602", App_Path)
        Dim somativado As Boolean = Configuracoes.Retorna_opcao_padrao("45603", App_Path)
        Dim fecharcoletaativada As Boolean = Configuracoes.Retorna_opcao_padrao("45604", App_Path)

        If ativaacionamentodispositivo = True Then
            ' The relay time comes from integer option 45601. A non-numeric value falls back to 1
            ' (held as the string "1").
            myportatempodispositivo = Configuracoes.Retorna_opcaoint_padrao("45601", App_Path)
            If IsNumeric(myportatempodispositivo) = False Then
                myportatempodispositivo = 1
            End If

            Dim nomeusboneleicao As String = Configuracoes.Retorna_opcaotexto_padrao("45601", App_Path)
            Dim portausboneleicao As Integer = Configuracoes.Retorna_opcaoint_padrao("45602", App_Path)

            ' The relay is triggered only if its serial port opened. temporizadordispositivo is
            ' passed along so that its tick can later stop the relay and close the port.
            If funcoesusbonerelay.abrirportadispositivo(Me.SerialPort1, nomeusboneleicao, True) Then
                Call funcoesusbonerelay.acionardispositivo(Me.SerialPort1, portausboneleicao, myportatempodispositivo, Me.temporizadordispositivo)
            End If
        End If


        'ABRE A TELA DE COLETA DO PONTO, SE NECESSÁRIO
        If coletaativada = True Then Call JanelaRecepcaoBiometrica(False)

        'ABRE A PASTA DO ARQUIVO SONORO E TOCA O ARQUIVO
        If somativado = True Then

            ' The sound file path is text option 45602; nothing plays when that file does not
            ' exist.
            Dim enderecomusica As String = Configuracoes.Retorna_opcaotexto_padrao("45602", App_Path)

            If ArquivoExiste(enderecomusica) Then
                Dim arquivosonoro As New AudioFile(enderecomusica)
                arquivosonoro.Play()
                StatusServidor.Text = "Executando Som de Alerta...."

            End If
        End If
        ' This step runs after the collection window step, so when both options are on, the window
        ' opened above is closed in the same call.
        If fecharcoletaativada = True Then
            RecepcaoBiometrica.Close()
        End If

    End Sub

    Private Sub temporizadordispositivo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles temporizadordispositivo.Tick
        ' Runs once after the relay was triggered: it stops the relay using the time option,
        ' closes the serial port, then stops its own timer so the sequence does not repeat.
        Dim tempodispositivo As Integer = Configuracoes.Retorna_opcaoint_padrao("45601", App_Path)
        parardispositivo(SerialPort1, tempodispositivo)
        'FECHA AS PORTAS
        fecharportadispositivo(SerialPort1)
        temporizadordispositivo.Stop()

    End Sub

    Private Sub ControladorDeAlertaDePontoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControladorDeAlertaDePontoToolStripMenuItem.Click
        ' Uses the AlertadePonto default instance, so reopening this menu reuses the same
        ' controller window.
        AlertadePonto.Show()
        AlertadePonto.janelacontroladordedispositivos(False)
        AlertadePonto.Focus()


    End Sub

    Private Sub temporegressivo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles temporegressivo.Tick
        ' An empty label starts the countdown at 30, and the first decrement shows 29. Each later
        ' tick subtracts one until the value reaches 0, then the label is cleared, the status
        ' returns to "SERVIDOR CONECTADO", and the timer stops, so the next arming starts again
        ' from 30.
        If lbltemporegressivo.Text = "" Then
            lbltemporegressivo.Text = 30

        End If

        lbltemporegressivo.Text = Convert.ToInt16(lbltemporegressivo.Text) - 1
        StatusServidor.Text = "Alerta em " & lbltemporegressivo.Text & " segundos"

        Dim valor As Double = Convert.ToDouble(lbltemporegressivo.Text)

        If valor <= 0 Then
            lbltemporegressivo.Text = ""
            StatusServidor.Text = "SERVIDOR CONECTADO"
            temporegressivo.Enabled = False

            lbltemporegressivo.Text = ""
            temporegressivo.Stop()
        End If

    End Sub
#End Region

    Private Sub DadosDeFuncionáriosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DadosDeFuncionáriosToolStripMenuItem.Click
        Call JanelaRelatoriosFuncionarios(3)
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click

    End Sub

    Private Sub Mnucadcargahoraria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnucadcargahoraria.Click
        Call JanelaControleCargaHoraria("", 0, "")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.FrameGooglePlay.Visible = False
    End Sub

    Private Sub CmdAbreGooglePlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAbreGooglePlay.Click
        Process.Start("https://play.google.com/store/apps/details?id=com.example.ponto_gps")


    End Sub

    Private Sub Frameverificaatualizacao_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Frameverificaatualizacao.Paint

    End Sub

    Private Sub MnuRelatorioJornada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRelatorioJornada.Click
        ' Opens the 24-hour journey report directly as an MDI child, with no permission check, and
        ' hides its loading indicator before showing.
        Dim ChildForm As New FrmRelatorioJornada
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Relatório de Jornada de Trabalho (24 hrs)"
        ChildForm.CarbonCarregando1.Visible = False

        ChildForm.Show()

        ChildForm.Focus()

        Exit Sub


    End Sub

    Private Sub MnuRelatorioMarcacoesAjustadas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRelatorioMarcacoesAjustadas.Click
        Call JanelaRelatoriosFuncionarios(4)
    End Sub

    Private Sub MnuGerarArquivoEJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuGerarArquivoEJ.Click
        ' Reuses FrmMensagens without going through JanelaUtilitarios. The period and company
        ' combos are loaded before tab 2 is selected, so the electronic journey file tab opens
        ' already filled.
        Dim ChildForm As New FrmMensagens
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Gerar Arquivo Eletrônico de Jornada"
        ChildForm.CarbonCarregando1.Visible = False
        ChildForm.carregacombosperiodo()
        CarregaComboEmpresas(ChildForm.comboempresas)
        CarregaComboEmpresas(ChildForm.comboempresas0)

        ChildForm.TabUtilitarios.SelectedIndex = 2
        ChildForm.Show()
        ChildForm.Focus()


    End Sub

    Private Sub CmdDetectarSensorBiometrico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDetectarSensorBiometrico.Click
        Dim ChildForm As New FrmMensagens
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Detectar Sensor Biométrico"

        ' The form is shown before DetectarSensorBiometrico runs, so detection happens on a window
        ' that is already visible.
        ChildForm.Show()
        ChildForm.DetectarSensorBiometrico()

        ChildForm.Focus()

    End Sub

    Private Sub MenuExportarAFD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExportarAFD.Click
        ' Same setup as the journey file window but on tab 3, for generating the AFD file; both
        ' company combos are filled before the tab is selected.
        Dim ChildForm As New FrmMensagens
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Gerar Arquivo Fonte de Dados (AFD)"
        ChildForm.CarbonCarregando1.Visible = False
        ChildForm.carregacombosperiodo()
        CarregaComboEmpresas(ChildForm.comboempresas0)
        CarregaComboEmpresas(ChildForm.comboempresas)


        ChildForm.TabUtilitarios.SelectedIndex = 3
        ChildForm.Show()
        ChildForm.Focus()

    End Sub


    Private Sub RelatórioDetalhadoDeHorasExtrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelatórioDetalhadoDeHorasExtrasToolStripMenuItem.Click
        ' This menu item only shows a notice; the detailed overtime report opens through
        ' JanelaRelatoriosFuncionarios case 5 instead.
        MsgBox("Em Desenvolvimento!", vbInformation, nomeaplicativo)
    End Sub
End Class
