' Opens and arranges the child windows of the main MDI form, and sets that form up when it loads.
' Most Janela* methods first check a numbered user permission. They then build a child form, make
' this window its parent and ask the form to load a record by code, reporting the outcome as a
' Boolean. The shared m_ChildFormNumber counter grows as windows open. Menu and toolbar handlers
' mostly call these methods with an empty code. The load handler picks the visible menus and
' toolbars from the application name, builds the title, and may run a version check and an alert
' controller depending on stored options.
Imports zalratec
Imports CarbonFind

Partial Public Class FrmTelaPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the employee register with an empty code; the Boolean result is ignored.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles MnucadastroFuncionarios.Click

        JanelaCarregadadosFuncionario("")

    End Sub

    ''' <summary>
    ''' Unlike JanelaCarregadadoscliente, this version loads the record before parenting or showing
    ''' the form. After a failed load the form is never shown and False comes back.
    ''' </summary>
    Public Function JanelaCadastroClientes(ByVal codigo As String) As Boolean

        If Not verificaseusuariotempermissao(2) Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Return False

        End If

        Dim janela As New FrmCadClientes
        If Not janela.Carregadadoscliente(codigo) Then

            Return False

        Else
            janela.MdiParent = Me
            m_ChildFormNumber += 1
            janela.Text = "Cadastro de Clientes"
            janela.Show()
            janela.Focus()

        End If

        ' Assigning to the function name sets the return value, so a successful load ends here
        ' with True.
        JanelaCadastroClientes = True

    End Function

    ''' <summary>
    ''' tipo picks one of five modes, each with its own permission (10 to 14) and loader. The form
    ''' is parented and shown before its loader runs. A tipo outside 0 to 4 matches no case, so no
    ''' permission check or load happens before JanelaControledeCargaHoraria.
    ''' </summary>
    Public Function JanelaControleCargaHoraria(ByVal codigo As String, ByVal tipo As Integer, ByVal datacalendario As String) As Boolean

        Dim janela As New FrmCadCargaHoraria
        janela.MdiParent = Me
        m_ChildFormNumber += 1

        Select Case tipo

            Case 0

                If Not verificaseusuariotempermissao(10) Then

                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    Return False

                End If

                janela.Show()

                ' Only mode 0 passes datacalendario to its loader; the other modes load by code
                ' alone.
                If Not janela.CarregadadosCargaHoraria(codigo, datacalendario) Then

                    Return False

                End If

            Case 1

                If Not verificaseusuariotempermissao(11) Then

                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    Return False

                End If

                janela.Show()

                If Not janela.Carregadadosturnos(codigo) Then

                    Return False

                End If

            Case 2

                If Not verificaseusuariotempermissao(12) Then

                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    Return False

                End If

                janela.Show()

                If Not janela.Carregadadosferiados(codigo) Then

                    Return False

                End If

            Case 3

                If Not verificaseusuariotempermissao(13) Then

                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    Return False

                End If

                janela.Show()

                If Not janela.Carregadadosferias(codigo) Then

                    Return False

                End If

            ' Mode 4 checks permission 14 but calls the same Carregadadosferias loader as mode 3.
            ' The two modes differ only in the tipo later passed to JanelaControledeCargaHoraria.
            Case 4

                If Not verificaseusuariotempermissao(14) Then

                    MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
                    Return False

                End If

                janela.Show()

                If Not janela.Carregadadosferias(codigo) Then

                    Return False

                End If

        End Select

        ' Reached only after the selected mode's load succeeded, or when no case matched. The mode
        ' number is handed to the form after its data is in place.
        janela.JanelaControledeCargaHoraria(tipo)
        janela.Focus()

        Return True
    End Function

    Public Function JanelaCadastroEmpresas(ByVal codigo As String, empresaunica As Boolean) As Boolean

        If Not verificaseusuariotempermissao(1) Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Return False

        End If

        Dim empr As New FrmCadEmpresas
        ' Parented and shown before loading, so the form's Load (a blank new record) runs before
        ' the record fills it.
        empr.MdiParent = Me
        empr.Show()

        If Not empr.Carregadadosempresa(codigo) Then

            Return False

        Else

            m_ChildFormNumber += 1
            empr.Text = "Cadastro de Empresas"

            ' With empresaunica set, VoltarRegistroEmpresas is called on the form once the record
            ' has loaded.
            If empresaunica Then

                empr.VoltarRegistroEmpresas()

            End If
            ' If loading left the CNPJ combo with no entries, the connection's CNPJ is added and
            ' selected, so the combo always ends with at least one entry.
            If empr.combocnpj.Items.Count = 0 Then

                empr.combocnpj.Items.Add(ConexaoClienteCNPJ)
                empr.combocnpj.Text = ConexaoClienteCNPJ

            End If

            empr.Focus()

            Return True

        End If

    End Function

    ''' <summary>
    ''' The schedule record is loaded before the form is parented or shown; a failed load leaves it
    ''' unshown and returns False.
    ''' </summary>
    Public Function JanelaAgendamento(ByVal data As Date, ByVal codigo As String) As Boolean

        Dim janela As New FrmJanelaAgendamento

        If Not janela.Carregadadosagendamento(codigo) Then

            Return False

        Else

            janela.MdiParent = Me
            m_ChildFormNumber += 1
            janela.Text = "Controle de Agendamentos"
            janela.Show()
            janela.Focus()
            ' The calendar date and the label are set after Show. The label uses
            ' day/month/four-digit year with zero padding, so day 5 of month 3 starts "05/03/".
            janela.calendarioinicial.SelectDate(data)
            janela.lbldataconsulta.Text = Format(data, "dd/MM/yyyy")

            ' DiaClicado fills the form's listahorarios for the chosen date only when a non-empty
            ' code was given.
            If Not codigo = "" Then

                DiaClicado(data, janela.listahorarios)

            End If

            Return True

        End If

    End Function

    ''' <summary>
    ''' No permission check or load step, so the result is always True. The capture form receives
    ''' tipo, nome and codigo through its labels; tipo becomes text on assignment.
    ''' </summary>
    Public Function Abrejanelacapturafoto(ByVal tipo As Integer, ByVal codigo As String, nome As String) As Boolean

        Dim janelafoto As New FrmJanelaCapturaFoto

        janelafoto.MdiParent = Me
        m_ChildFormNumber += 1
        janelafoto.Text = "Captura de Imagem - " & nome
        janelafoto.lbltipo.Text = tipo
        janelafoto.lblnome.Text = nome
        janelafoto.lblcodigo.Text = codigo
        janelafoto.Show()

        Return True

    End Function


    ''' <summary>
    ''' Opens the user register with an empty code.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, _
                ByVal e As EventArgs) Handles MnuUsuariosdosistema.Click

        JanelaCadastroUsuarios("")

    End Sub

    ''' <summary>
    ''' Permission 9 is checked only when the logged-in code's numeric value is above zero and the
    ''' code is not "9999". So "0" and "9999" skip the check, while "5" must hold permission 9.
    ''' </summary>
    Public Sub JanelaRecepcaoBiometrica(ByVal modooculto As Boolean)

        If (Int(CodigoUsuarioLogado) > 0 And Not CodigoUsuarioLogado = "9999") AndAlso Not verificaseusuariotempermissao(9) Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Return

        End If

        RecepcaoBiometrica.Text = "Coleta de Ponto - " & ConexaoClienteCNPJ
        RecepcaoBiometrica.Show()
        RecepcaoBiometrica.Focus()
        ' In hidden mode the window is first shown and then hidden, flagged through its modooculto
        ' field, and removed from the taskbar. This window's MenuStripPontoDigital and
        ' BarraFerramentasPontoDigital are hidden too.
        If modooculto Then

            RecepcaoBiometrica.Hide()
            RecepcaoBiometrica.modooculto = True
            RecepcaoBiometrica.ShowInTaskbar = False
            BarraFerramentasPontoDigital.Visible = False
            MenuStripPontoDigital.Visible = False

        End If

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        saveFileDialog.Filter = "Arquivos de texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"

        If saveFileDialog.ShowDialog(Me) = DialogResult.OK Then

            Dim FileName As String = saveFileDialog.FileName

        End If

    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the workload window in mode 4 with an empty code and an empty calendar date.
    ''' </summary>
    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutToolStripMenuItem.Click
        JanelaControleCargaHoraria("", 4, "")
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Toolbar visibility follows the menu item's Checked state at the moment of the click.
    ''' </summary>
    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBarToolStripMenuItem.Click
        BarraFerramentasPontoDigital.Visible = Me.ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusBarToolStripMenuItem.Click
        StatusStrip.Visible = Me.StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each childForm As Form In Me.MdiChildren
            childForm.Close()
        Next

    End Sub

    ''' <summary>
    ''' Uses permission 2, the same one the client register checks. The counter and title change
    ''' only after a successful load.
    ''' </summary>
    Public Function JanelaCarregadadosFuncionario(ByVal codigo As String) As Boolean

        If Not verificaseusuariotempermissao(2) Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Return False

        End If

        Dim entidade As New FrmCadFuncionarios
        ' The form is attached to this window and shown before loading. On failure it is closed.
        entidade.MdiParent = Me
        entidade.Show()
        If Not entidade.Carregadadosfuncionario(codigo) Then

            entidade.Close()
            Return False

        Else

            m_ChildFormNumber += 1
            entidade.Text = "Cadastro de Funcionários"
            entidade.Focus()

            Return True

        End If

    End Function

    ''' <summary>
    ''' Application names not listed in any case leave the menus and toolbars as the designer set
    ''' them.
    ''' </summary>
    Private Sub FrmTelaPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case nomeaplicativo
            ' These four names all show only the point-control menu and toolbar; the scheduling
            ' ones keep their designer state.
            Case "Ponto Digital", "Ponto Digital.net", "Ponto Digital X", "Ponto Digital.net + Folha"

                MenuStripPontoDigital.Visible = True
                BarraFerramentasPontoDigital.Visible = True

            Case "Agenda Online"

                MenuAgendamento.Visible = True
                BarraFerramentasAgendamentoOnline.Visible = True

            Case "DNA Carbon"

                MenuAgendamento.Visible = False
                BarraFerramentasAgendamentoOnline.Visible = False
                MenuStripPontoDigital.Visible = False
                BarraFerramentasPontoDigital.Visible = False

            Case "Carbon Services"

                MenuStripPontoDigital.Visible = True
                BarraFerramentasPontoDigital.Visible = True
                MenuAgendamento.Visible = True
                BarraFerramentasAgendamentoOnline.Visible = True

        End Select

        ' The title joins the application name, the CNPJ in parentheses, at most the first 100
        ' characters of the company name, and the version text from FrmSobre.
        Me.Text = "Carbon System - " & nomeaplicativo & " (" & ConexaoClienteCNPJ & ") " & Mid(RazaoSocialCliente, 1, 100) & " v." & FrmSobre.lblversao.Text

        ' With option 9011 on, the version check runs, and that check may itself show
        ' FrameGooglePlay. Only with the option off does the trial flag show that frame directly.
        If Configuracoes.Retorna_opcao_padrao("9011", App_Path) Then

            VerificaAtualizacoes()

        ElseIf periodoteste Then

            FrameGooglePlay.Visible = True

        End If

        ' Option 555 starts the alert controller independently of the update branch above.
        If Configuracoes.Retorna_opcao_padrao("555", App_Path) Then

            iniciacontroladordealertas()

        End If

    End Sub

    ''' <summary>
    ''' Reads server parameter "11" through the client connection string and compares it with the
    ''' version label of FrmSobre.
    ''' </summary>
    Private Sub VerificaAtualizacoes()

        Dim dadosconfiguracao As New zalratec.Dadosconfiguracoes

        Dim versao As String = dadosconfiguracao.RetornaParametrosServidor(StrConexaoclientesuso, "11", True)

        lblversaoservidor.Text = versao
        lblversaoatual.Text = FrmSobre.lblversao.Text

        ' The comparison is plain text, so "2.1" and "2.10" count as different. The trial frame
        ' appears only when the texts match and the trial flag is set.
        If Not lblversaoservidor.Text = lblversaoatual.Text Then

            Frameverificaatualizacao.Visible = True

        ElseIf periodoteste Then

            FrameGooglePlay.Visible = True

        End If

        ' The check box is ticked whether or not a newer version was reported.
        Chkverificatualizacao.Checked = True

    End Sub


    ''' <summary>
    ''' The search control is initialised before Show with the search option, the active-only flag,
    ''' the database type and the encrypted connection. The target form's Name, the position and the
    ''' search type are stored on the window.
    ''' </summary>
    Public Sub ChamJanelaLocalizacao(ByVal opcao As Integer, ByVal janeladestino As Form, posicaodestino As Integer, somenteativos As Boolean)

        Dim janela As New FrmJanelaLocaliza
        janela.MdiParent = Me
        m_ChildFormNumber += 1
        janela.CarbonFind1.IniciaCarbonFind(opcao, somenteativos, tipobasedados, ConexaoClienteCrypt, 2)
        janela.nomeform = janeladestino.Name
        janela.posdestino = posicaodestino
        janela.tipobusca = opcao
        janela.Text = janela.CarbonFind1.Text
        janela.Show()
        janela.Focus()
        janela.CarbonFind1.Focus()
        ' Sizing happens after Show and makes the window exactly as large as its search control.
        janela.Height = janela.CarbonFind1.Height
        janela.Width = janela.CarbonFind1.Width

    End Sub

    ''' <summary>
    ''' Needs permission 6. The existing flow shows the form before loading, so a failed load leaves
    ''' it open.
    ''' </summary>
    Public Function JanelaCadastroUsuarios(ByVal codigo As String) As Boolean

        If Not verificaseusuariotempermissao(6) Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Return False

        End If

        Dim janela As New FrmCadUsuarios
        ' Parented and shown before loading. A failed load returns False without closing it, and
        ' a successful one calls Show again.
        janela.MdiParent = Me
        janela.Show()

        If janela.Carregadadosusuario(codigo) Then

            m_ChildFormNumber += 1
            janela.Text = "Cadastro de Usuários"
            janela.Show()
            janela.Focus()
            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' No permission check here, unlike JanelaCadastroClientes. A failed load closes the already
    ''' shown form.
    ''' </summary>
    Public Function JanelaCarregadadoscliente(ByVal codigo As String) As Boolean

        Dim janela As New FrmCadClientes
        ' Parented and shown before loading, so the form's Load runs before the record fills it.
        janela.MdiParent = Me
        janela.Show()

        If janela.Carregadadoscliente(codigo) Then

            m_ChildFormNumber += 1
            janela.Text = "Cadastro de Clientes"
            janela.Focus()
            Return True

        Else

            janela.Close()
            Return False

        End If

    End Function

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click

        JanelaCarregadadosservico("")

    End Sub

    ''' <summary>
    ''' No permission check. On a failed load the shown form is closed and False returned.
    ''' </summary>
    Public Function JanelaCarregadadosservico(ByVal codigo As String) As Boolean

        Dim servicos As New FrmCadServicos
        ' Parented and shown before loading: the form's Load fills the combos the record selects.
        servicos.MdiParent = Me
        servicos.Show()

        If servicos.Carregadadosservico(codigo) Then

            m_ChildFormNumber += 1
            servicos.Text = "Cadastro de Serviços"
            servicos.Focus()

            Return True

        Else

            servicos.Close()
            Return False

        End If

    End Function

    ''' <summary>
    ''' Opens scheduling at the current moment with an empty code, so DiaClicado is not run.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UndoToolStripMenuItem.Click
        JanelaAgendamento(Now, "")

    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem9.Click

        Dim linkagendamento As String = "http://www.portal-agenda.example/online/agendamento.aspx?cnpj="

        ' Dots, dashes and slashes are stripped and at most 14 characters kept, so
        ' "99.999.999/9999-99" becomes "99999999999999" before it is appended to the link.
        Dim cnpjtratado As String = ConexaoClienteCNPJ.Replace(".", "").Replace("-", "").Replace("/", "")
        If cnpjtratado.Length > 14 Then cnpjtratado = Mid(cnpjtratado, 1, 14)
        linkagendamento = linkagendamento & cnpjtratado

        ' The finished link goes to the clipboard before the user is asked anything.
        Clipboard.SetText(linkagendamento)

        If MsgBox("Link Copiado para área de transferência!" & vbCr & "Deseja abrir no Navegador? ", vbYesNo + vbQuestion, nomeaplicativo) = vbYes Then

            ' On Yes the link is handed to the shell, which opens it with the default handler.
            System.Diagnostics.Process.Start(linkagendamento)

        End If

    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem10.Click


        ' Builds the same scheduling link as the clipboard handler, with the same CNPJ cleanup.
        Dim linkagendamento As String = "http://www.portal-agenda.example/online/agendamento.aspx?cnpj="

        Dim cnpjtratado As String = ConexaoClienteCNPJ.Replace(".", "").Replace("-", "").Replace("/", "")
        If cnpjtratado.Length > 14 Then cnpjtratado = Mid(cnpjtratado, 1, 14)
        linkagendamento = linkagendamento & cnpjtratado

        Dim form1 As New FrmMensagens
        form1.MdiParent = Me
        m_ChildFormNumber += 1
        form1.Text = "QR CODE AGENDAMENTO"
        ' The QR frame is made visible and the code generated from the link before the message
        ' form is shown.
        form1.FrameQRCODE.Visible = True
        form1.GerarQRCODE(linkagendamento)

        form1.Show()
        form1.Focus()

    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem18.Click
        chamatelaconfiguracoes(2)
    End Sub

    ''' <summary>
    ''' Needs permission 24. opcao picks the title and, for 1 and 2, which settings frame is
    ''' visible. Values 0 and 3 only set a title; other values keep the form's own title.
    ''' </summary>
    Public Sub chamatelaconfiguracoes(opcao As Integer)

        Dim configuracao As New FrmConfiguracoes
        configuracao.MdiParent = Me
        m_ChildFormNumber += 1

        If Not verificaseusuariotempermissao(24) Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Return

        End If

        Select Case opcao
            Case 0
                configuracao.Text = "Configuração do Sistema -  Geral"
            Case 1
                configuracao.Text = "Configuração do Sistema - Controle de Ponto"
                configuracao.FrameControledePonto.Visible = True
            Case 2
                configuracao.Text = "Configuração do Sistema - Agenda Online"
                configuracao.Frameagendaonline.Visible = True
            Case 3
                configuracao.Text = "Configuração do Sistema - DNA Carbon"

        End Select

        configuracao.Show()
        configuracao.Focus()

    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton6.Click
        ' Asks for confirmation first; Application.Exit then closes every open form.
        If MsgBox("Deseja realmente ENCERRAR O SISTEMA?", vbYesNo + vbQuestion, nomeaplicativo) = vbYes Then


            Application.Exit()


        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem2.Click
        JanelaCadastroClientes("")
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        JanelaCadastroClientes("")
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem3.Click
        JanelaCadastroUsuarios("")
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem7.Click
        ' Exits at once, without the confirmation the toolbar button asks for.
        Application.Exit()
    End Sub

    Private Sub RelatórioDeAgendamentosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RelatórioDeAgendamentosToolStripMenuItem.Click
        JanelaRelatoriosGerais(1)
    End Sub
    ''' <summary>
    ''' The window is shown before the report type is applied. Type 0 puts the current moment in the
    ''' title and fills listahorarios for today through DiaClicado. Type 1 only sets the option and
    ''' labels, and other values keep "Relatórios Gerais".
    ''' </summary>
    Private Sub JanelaRelatoriosGerais(ByVal tiporelatorio As Integer)

        Dim janela As New FrmRelatoriosGerais
        janela.MdiParent = Me
        m_ChildFormNumber += 1
        janela.Text = "Relatórios Gerais"
        janela.Show()
        janela.Focus()

        Select Case tiporelatorio
            Case 0
                janela.Text = "Agendamentos do Dia - " & Now
                janela.Opttiporelatorio0.Checked = True
                DiaClicado(Now, janela.listahorarios)
                janela.LblRelatorioGeral.Text = "Agendamentos do Dia"

            Case 1
                janela.Text = "Relatório de Agendamentos"
                janela.Opttiporelatorio1.Checked = True
                janela.LblRelatorioGeral.Text = "Relatório de Agendamentos"
        End Select


    End Sub

    Private Sub ToolStripMenuItem27_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem27.Click
        ' Opens a product page in the default browser through the shell.
        System.Diagnostics.Process.Start("http://www.site-produtos.example/pdt,22,agenda-online.html")
    End Sub

    Private Sub ToolStripMenuItem29_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem29.Click
        System.Diagnostics.Process.Start("http://www.site-produtos.example/faq,22,agenda-online.html")
    End Sub

    Private Sub CadastroDeTurmasDiasEHoráriosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CadastroDeTurmasDiasEHoráriosToolStripMenuItem.Click

        JanelaCadastroTurmas("")

    End Sub

    ''' <summary>
    ''' No permission check. The record loads before the form is parented or shown, so after a
    ''' failure it never appears.
    ''' </summary>
    Public Function JanelaCadastroTurmas(ByVal codigo As String) As Boolean

        Dim turmas As New FrmCadTurmas

        If turmas.Carregadadosturma(codigo) Then

            turmas.MdiParent = Me
            m_ChildFormNumber += 1
            turmas.Text = "Cadastro de Turmas"
            turmas.Show()
            turmas.Focus()
            Return True

        Else

            Return False

        End If

    End Function

    ''' <summary>
    ''' The scheduling toolbar's visibility mirrors this item's Checked state.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem15.Click

        If ToolStripMenuItem15.Checked Then

            BarraFerramentasAgendamentoOnline.Visible = True

        Else

            BarraFerramentasAgendamentoOnline.Visible = False

        End If

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click

        ' Opens the report in type 0, today's appointments.
        JanelaRelatoriosGerais(0)

    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem14.Click

    End Sub

    ''' <summary>
    ''' Repeats the cascade and tiling commands of the Window menu for a second menu.
    ''' </summary>
    Private Sub ToolStripMenuItem21_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem21.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem22.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem23.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

End Class
