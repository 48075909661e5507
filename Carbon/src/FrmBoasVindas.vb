Imports System.IO.Directory
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Convert
Imports System.Drawing.Text
Imports zalratec
Imports zalratec.FuncoesGlobaislib
Imports zalratec.Criptografia
Imports zalratec.Biometria
Imports CarbonOffline

''' <summary>
''' Login and start-up form: it identifies the employer by CNPJ or CPF against the central customer
''' server, builds the client database connection string, shows the license state, then checks a
''' user's password and opens FrmTelaPrincipal. Load reads config.ini first (STRCON, CNPJUSO,
''' TIPOBASE), then calls Carregacombousuarios and, only if that succeeds,
''' VerificarStatusEmpregador; both can overwrite the shared globals ConexaoClienteCrypt,
''' tipobasedados and ModoOffline. Connection errors, or option 207, switch to offline mode through
''' Iniciaemmodooffline, which reloads users from a local .sqlite store. The form also runs a
''' countdown into automatic time-clock collection, switches companies by rewriting config.ini and
''' restarting, and builds an HTML time report for an employee found by CPF.
''' </summary>
Public Class FrmBoasVindas
    Dim classebuscaclienteuso As New Clientesuso
    Dim classeconfiguracoes As New Dadosconfiguracoes
    Dim classeusuarios As New Dadosusuarios
    Dim classebuscaoffline As New DadosLocalDBLite
    Dim classebuscafuncionarios As New Dadosfuncionarios
    ''' <summary>
    ''' Password attempts left. entrarnosistema lowers it before every check, and the process ends
    ''' once it reaches zero.
    ''' </summary>
    Public numtenta As Integer = 3
    ''' <summary>
    ''' Set when the server returns a one-element list for the CNPJ; Load reads it to send the user
    ''' back to the identification frame.
    ''' </summary>
    Dim empresainexistente As Boolean = False
    Private Sub CmdVerificaEmpregador_Click(sender As Object, e As EventArgs) Handles CmdVerificaEmpregador.Click
        ' Passes the masked text as typed; VerificarStatusEmpregador pads an 18-character value
        ' itself.
        Me.VerificarStatusEmpregador(txtcnpj.Text)
    End Sub

    ''' <summary>
    ''' Returns True only when a full record came back and the license branch did not return early:
    ''' status 0, status 3 with trial days left, or a status value not listed below. Every other
    ''' path returns False, including a successful switch to offline mode.
    ''' </summary>
    Function VerificarStatusEmpregador(cnpjformatado As String) As Boolean
        ' Clears the previous company's results so a failed lookup leaves no stale name, CNPJ or
        ' trial flag behind.
        RazaoSocialCliente = ""
        Statusservidor.Text = ""
        lblcnpjencontrado.Text = ""
        periodoteste = False
        ' Option 207 forces offline mode. The server is not queried at all, and the software name
        ' comes from the TPSOFT value saved by an earlier online lookup.
        If Configuracoes.Retorna_opcao_padrao("207", App_Path) = True Then
            ModoOffline = True
            Statusservidor.Text = ConexaoClienteCNPJ
            tiposoftware = classeconfiguracoes.Ler_INI("TPSOFT", "01", App_Path)
            nomeaplicativo = classeconfiguracoes.RetornanomeSoftware(tiposoftware)
            LblNomesoftware.Text = nomeaplicativo
            Iniciaemmodooffline()

            Return False
        End If

        Dim clientesusonews As New List(Of String)

        ' The CNPJ mask gives an 18-character formatted value, and a leading "0" makes it 19. The
        ' CNPJUSO value read from config.ini goes through the same step; the 14-character CPF form
        ' is left unchanged.
        If cnpjformatado.Length = 18 Then
            cnpjformatado = "0" & cnpjformatado
        End If
        ' The shape of the result is chosen by its count: one element means no such customer, two
        ' elements mean ("ERRO", message), and anything longer is the record read by index below.
        clientesusonews = classebuscaclienteuso.retornadadosclienteusoservidorVIACNPJ(cnpjformatado, StrConexaoclientesuso)

        If IsNothing(clientesusonews) = False Then

            ' The INEXISTENTE test is redundant, because the frame is shown for any one-element
            ' reply.
            If clientesusonews.Count = 1 Then
                If clientesusonews(0) = "INEXISTENTE" Then
                    Framereailzarteste.Visible = True
                End If

                CmdVerificaEmpregador.Visible = False
                Framereailzarteste.Visible = True
                empresainexistente = True
                Return False
            ElseIf clientesusonews.Count = 2 Then

                If clientesusonews(0) = "ERRO" Then

                    ' A message without "Unable to connect" is shown, cut to 50 characters, and
                    ' offline mode starts. A connection failure only restores the CNPJ and
                    ' software name, and the form stays in online mode.
                    If InStr(clientesusonews(1), "Unable to connect") = 0 Then
                        Statusservidor.Text = Mid(clientesusonews(1), 1, 50)
                        Iniciaemmodooffline()
                    Else
                        Statusservidor.Text = ConexaoClienteCNPJ
                        tiposoftware = classeconfiguracoes.Ler_INI("TPSOFT", "01", App_Path)
                        nomeaplicativo = classeconfiguracoes.RetornanomeSoftware(tiposoftware)
                        LblNomesoftware.Text = nomeaplicativo
                    End If
                End If
                Return False
            Else
                If OptpessoaJuridica.Checked = True Then
                    Lbldesccnpj.Text = "CNPJ ENCONTRADO!"
                Else
                    Lbldesccnpj.Text = "CPF ENCONTRADO!"
                End If


                Dim dbsql As String = ""
                Dim userdb As String = ""

                ' Record layout used here: 1 trial base date, 2 CNPJ, 3 company name, 4 database
                ' name, 5 server host, 6 user, 7 encrypted password, 8 license status, 9 software
                ' type, 13 database type.
                lblcnpjencontrado.Text = clientesusonews.Item(2)
                Dim razaosoicial As String = clientesusonews.Item(3)
                RazaoSocialCliente = razaosoicial
                Lblrazaosocial.Text = razaosoicial

                Dim datasistema As String = clientesusonews.Item(5)

                dbsql = clientesusonews.Item(4)

                userdb = clientesusonews.Item(6)
                Dim senhadb As String = clientesusonews.Item(7)


                tiposoftware = clientesusonews.Item(9)
                ' Saving TPSOFT lets a later offline start (option 207) show the right software
                ' name without the server.
                classeconfiguracoes.Escreve_INI("TPSOFT", "01", tiposoftware, App_Path)

                ' Only a non-empty password is decrypted; a blank one stays blank in the
                ' connection string.
                If senhadb.Trim <> "" Then
                    senhadb = Crypto.Decrypt(senhadb, "CHAVE_CRIPTOGRAFIA_AQUI")
                End If
                Dim tipobase As String = clientesusonews.Item(13)
                ' An empty or non-numeric type falls back to "2", the same default Load uses for
                ' TIPOBASE.
                If tipobase = "" Or IsNumeric(tipobase) = False Then
                    tipobasedados = "2"
                Else
                    tipobasedados = tipobase
                End If

                CmdVerificaEmpregador.Visible = False
                Framedadosempresa.Visible = True
                Framereailzarteste.Visible = False
                Frameidentifica.Visible = False

                ' This switches on the raw field, not on the defaulted tipobasedados. A blank or
                ' unknown value matches no case, so ConexaoClienteCrypt keeps whatever was loaded
                ' from config.ini.
                Select Case clientesusonews.Item(13)

                    Case "0", "1"
                        ' Format(5, "0#") gives "05", so the connection timeout is five seconds.
                        ConexaoClienteCrypt = "Server=" & datasistema & ";Database=" & dbsql & ";User ID=" & userdb & ";Password=" & senhadb & ";Trusted_Connection=False;Connect Timeout=" & Format(Convert.ToDouble(5), "0#")
                    Case "2"
                        ConexaoClienteCrypt = "server=" & datasistema & ";user id=" & userdb & ";password=" & senhadb & ";database=" & dbsql
                End Select


                Lnkentraremcontato.Visible = False
                ' License status codes: 0 allowed, 1 blocked, 2 contract ended, 3 trial. Codes 1
                ' and 2 disable login and return False.
                Select Case CInt(clientesusonews.Item(8))
                    Case CInt("0")

                        Lblstatuslicenca.Text = "USO PERMITIDO"
                        Cmdativasistema.Visible = True
                        Lblstatuslicenca.ForeColor = Color.Green
                    Case CInt("1")

                        Lblstatuslicenca.Text = "APLICATIVO BLOQUEADO"
                        Cmdativasistema.Visible = False
                        Lblstatuslicenca.ForeColor = Color.Red
                        cmdentrar.Enabled = False
                        LblPeriodoTeste.Text = "APLICATIVO BLOQUEADO"
                        LblPeriodoTeste.Visible = True
                        Return False
                    Case CInt("2")

                        Lblstatuslicenca.Text = "CONTRATO ENCERRADO"
                        Cmdativasistema.Visible = False
                        Lblstatuslicenca.ForeColor = Color.Red
                        Lnkentraremcontato.Visible = True
                        cmdentrar.Enabled = False
                        LblPeriodoTeste.Text = "APLICATIVO BLOQUEADO"
                        Return False
                    Case CInt("3")

                        ' Login stays disabled unless the day count below finds time left in the
                        ' trial.
                        Lblstatuslicenca.Text = "PERÍODO DE TESTES"
                        Lblstatuslicenca.ForeColor = Color.Blue
                        Cmdativasistema.Visible = True
                        LblPeriodoTeste.Visible = True
                        LinkCOntrateagora.Visible = True
                        cmdentrar.Enabled = False
                        Dim databanconews As String = clientesusonews.Item(1)
                        ' The trial ends seven days after the stored date. For example, a date
                        ' three days ago gives faltamdias = -3, so 4 days are left, shown in red
                        ' because 4 <= 10. A date five days ahead gives 12 days, shown in green.
                        Dim faltamdias As Integer = DateDiff("d", Now, CDate(databanconews))
                        ' A date seven or more days ago gives zero or less. The label shows
                        ' expired, cmdentrar stays disabled, and the function returns False.
                        If (faltamdias + 7) > 0 Then
                            LblPeriodoTeste.Text = "Período de Testes - Faltam " & (faltamdias + 7) & " dias"
                            If (faltamdias + 7) <= 10 Then
                                LblPeriodoTeste.BackColor = Color.Red
                            Else
                                LblPeriodoTeste.BackColor = Color.DarkGreen
                            End If
                            cmdentrar.Enabled = True
                            periodoteste = True
                        Else

                            LblPeriodoTeste.Text = "Período de Testes Expirado!"
                            Return False

                        End If

                End Select

                LblStatus.BackColor = Color.Transparent
                ' LblStatus_Click looks for the CNPJ inside this text before it shows the full
                ' company name.
                LblStatus.Text = Mid(razaosoicial, 1, 100) & "-" & lblcnpjencontrado.Text
                Return True
            End If

        Else
            ' A Nothing result means the server gave no answer at all, so only the internet
            ' warning is shown.
            BarraStatus.BackColor = Color.White
            Statusservidor.Text = "VERIFIQUE SUA CONEXÃO COM A INTERNET!"
            Return False
        End If
    End Function

    Private Sub BarraStatus_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles BarraStatus.ItemClicked

    End Sub

    Private Sub BarraStatus_DoubleClick(sender As Object, e As EventArgs) Handles BarraStatus.DoubleClick
        ' Fills the CNPJ field with a fixed, already formatted value. It is 18 characters long, so
        ' verification will pad it.
        txtcnpj.Text = "11.222.333/0001-81"

    End Sub

    ''' <summary>
    ''' Activation deletes config.ini, builds the connection string for the found CNPJ, activates
    ''' it, and restarts the process so Load runs again.
    ''' </summary>
    Private Sub Cmdativasistema_Click(sender As Object, e As EventArgs) Handles Cmdativasistema.Click
        LblStatus.Text = "Consultando... Aguarde... "
        ' DoEvents repaints the "Consultando" label before the blocking calls that follow.
        DoEvents()

        Dim arquivoconfig As String = App_Path() & "config.ini"
        If ArquivoExiste(arquivoconfig) Then
            ' config.ini is removed before activation is tried. If activation fails, the next Load
            ' finds no file and shows only the identification frame.
            Kill(arquivoconfig)
        End If
        Dim strbanconova = FuncoesPrincipais.Utilitarios.RetornaStrConexaobasenova(lblcnpjencontrado.Text, tipobasedados, StrConexaoclientesuso)
        Dim statusativacao As String = FuncoesPrincipais.AtivarsistemaNovoCNPJ(lblcnpjencontrado.Text, Lblrazaosocial.Text, strbanconova, False, CarbonCarregando1, 0, 0)
        ' Puts the software name back only if activation did not write its own message to the
        ' label.
        If LblStatus.Text = "Consultando... Aguarde... " Then
            LblStatus.Text = nomeaplicativo
        End If
        If statusativacao = "SISTEMA ATIVADO!" Or statusativacao Then

            ' Restart starts a new process, so every global is read again from config.ini in Load.
            Application.Restart()


        End If
    End Sub

    Public Function VerificaInstancia() As Boolean
        ' Counts every running process with the same name as this one, so a second copy started
        ' from another folder also counts.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub FrmBoasVindas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Option 92 turns on the single-instance check.
        If Configuracoes.Retorna_opcao_padrao("92", App_Path) = True Then
            If VerificaInstancia() = True Then

                MsgBox("ATENÇÃO: O APLICATIVO JÁ ESTÁ EM EXECUÇÃO!" & vbCr & "1 - Verifique o ícone do sistema ao lado do relógio do Windows" & vbCr & "2 - Caso queira Abrir mais de uma vez, habilite nas configurações do sistema!", vbInformation, nomeaplicativo)
                Application.Exit()
            End If
        End If

        ' A config.ini file means this installation was activated before. Without it, only the
        ' employer identification frame is shown.
        If ArquivoExiste(App_Path() & "config.ini") Then

            Frameusuarios.Visible = True

            ' STRCON holds the encrypted connection string. If it is empty, Load stops here with
            ' only the users frame and a message.
            ConexaoClienteCrypt = classeconfiguracoes.Ler_INI("STRCON", "01", App_Path)
            If ConexaoClienteCrypt = "" Then
                LblStatus.Text = "Não Foi Possível Carregar dados de Conexão do Cliente..."
                Exit Sub

            End If

            ConexaoClienteCrypt = Crypto.Decrypt(ConexaoClienteCrypt, "CHAVE_CRIPTOGRAFIA_AQUI")

            ConexaoClienteCNPJ = classeconfiguracoes.Ler_INI("CNPJUSO", "01", App_Path)

            ' Same default rule as in VerificarStatusEmpregador: an empty or non-numeric TIPOBASE
            ' becomes "2".
            Dim tipobase As String = classeconfiguracoes.Ler_INI("TIPOBASE", "01", App_Path)
            If tipobase = "" Or IsNumeric(tipobase) = False Then
                tipobasedados = "2"
            Else
                tipobasedados = tipobase
            End If

            ' Users load first with the saved connection. Only when that succeeds is the employer
            ' checked again, and that check can replace ConexaoClienteCrypt with the one the
            ' server sends.
            If Carregacombousuarios(False) = True Then

                If VerificarStatusEmpregador(ConexaoClienteCNPJ) = False Then

                    ' A customer the server no longer knows sends the form back to identification
                    ' under a generic name.
                    If empresainexistente = True Then
                        Frameusuarios.Visible = False
                        FrameIdentificaEmpregador.Visible = True
                        Framereailzarteste.Visible = False
                        CmdVerificaEmpregador.Visible = True
                        nomeaplicativo = "Carbon System"

                    End If

                Else
                    nomeaplicativo = classeconfiguracoes.RetornanomeSoftware(tiposoftware)
                End If
                LblNomesoftware.Text = nomeaplicativo


            End If
            ' Option 9876 marks a remembered password, stored encrypted as its text value. If
            ' decryption fails, the field is cleared and the checkbox unchecked instead of raising
            ' an error.
            If (classeconfiguracoes.Retorna_opcao_padrao("9876", App_Path)) Then
                Txtsenha.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("9876", App_Path)
                If Txtsenha.Text.Trim <> "" Then
                    Try
                        Txtsenha.Text = Crypto.Decrypt(Txtsenha.Text, "CHAVE_CRIPTOGRAFIA_AQUI")
                        Chklembrarsenha.Checked = True
                    Catch ex As Exception
                        Txtsenha.Text = ""
                        Chklembrarsenha.Checked = False
                    End Try
                End If

            End If


            ' Automatic collection mode (option 13) wins over everything else and leaves Load
            ' before focus, AcceptButton and photo are set. Option 97 opens the report-by-CPF
            ' screen instead of plain login.
            If Configuracoes.Retorna_opcao_padrao("13", App_Path) Then
                iniciaemmodocoletaauto()
                Exit Sub

            ElseIf Configuracoes.Retorna_opcao_padrao("97", App_Path) Then
                IniciamodorelatorioporCPF()
            End If

            Txtsenha.Focus()
            ' When offline mode has shown the offline collection button, Enter starts collection
            ' instead of login.
            If CmdColetadePontoOFFLINE.Visible = False Then
                AcceptButton = cmdentrar
            Else
                AcceptButton = CmdColetadePontoOFFLINE
            End If

            ' If no photo can be loaded, the form shows the logo.
            If PreencheFotoJanela("1", PicFoto, 3, False) = False Then
                PicFoto.Image = Piclogocarbon.Image
            End If

        Else
            FrameIdentificaEmpregador.Visible = True

        End If


    End Sub
    ''' <summary>
    ''' Moves the month selection back one entry and wraps from index 0 to index 11, so the report
    ''' opens on the month before the selected one.
    ''' </summary>
    Private Sub IniciamodorelatorioporCPF()
        carregacombosperiodo()
        If combomes.SelectedIndex <> 0 Then
            combomes.SelectedIndex = combomes.SelectedIndex - 1
        Else
            combomes.SelectedIndex = 11
        End If
        Frameusuarios.Visible = False
        frameemiterelatorioponto.Visible = True
        lblnomefuncionario.Text = ""
        Frameperiodo.Visible = False
        txtcpf.Text = ""
        cmdlimpar.Visible = False
        txtcpf.Focus()
    End Sub

    Public Sub carregacombosperiodo()
        FuncoesPrincipais.preenchecomboano(comboano)
        ' Year combos are refilled on every call. Month and day combos are filled only while they
        ' hold fewer than 10 or 28 items, so repeated calls do not add duplicate entries.
        If combomes.Items.Count < 10 Then
            FuncoesPrincipais.preenchecombomes(combomes)
        End If
        If combodia.Items.Count < 28 Then
            FuncoesPrincipais.preenchecombodia(combodia)
        End If
        FuncoesPrincipais.preenchecomboano(comboano1)
        If combomes1.Items.Count < 10 Then
            FuncoesPrincipais.preenchecombomes(combomes1)
        End If
        If combodia1.Items.Count < 28 Then
            FuncoesPrincipais.preenchecombodia(combodia1)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the user combo with "MASTER (INTERNO) - 0000" always at index 0. Returns False on
    ''' an error list ("ERRO", message, …) and True otherwise, after restoring the last selected
    ''' index.
    ''' </summary>
    Function Carregacombousuarios(offline As Boolean) As Boolean

        combousuarios.Items.Clear()
        combousuarios.Items.Add("MASTER (INTERNO) - 0000")

        Dim usuariosnews As New List(Of String)

        If offline = True Then
            ' Offline users come from the local store for the current CNPJ and never touch the
            ' server.
            usuariosnews = classebuscaoffline.CarregalistausuariosofflineSQLITE(ConexaoClienteCNPJ)

        Else
            usuariosnews = classeusuarios.Retornadadostodososusuariosativos(CInt(tipobasedados), ConexaoClienteCrypt)
            If usuariosnews.Count = 3 Then
                If usuariosnews(0) = "ERRO" Then
                    ' A connection-type error calls Iniciaemmodooffline, which calls this function
                    ' again with True and rebuilds the combo from the local store. This outer call
                    ' still returns False below, because its own list is the error list.
                    If (InStr(usuariosnews(1), "Unable to connect") > 0) Or (InStr(usuariosnews(1), "Timeout expired") > 0) Or InStr(usuariosnews(1), "Conexão de transporte") > 0 Then

                        Iniciaemmodooffline()
                    End If
                End If
            Else
                ' Any result that is not three elements long clears offline mode. A three-element
                ' list that is not an error leaves the flag unchanged.
                ModoOffline = False
            End If


        End If
        If usuariosnews.Count = 3 AndAlso usuariosnews(0) = "ERRO" Then
            Dim msgerro As String = usuariosnews(1)
            ' An authentication or connection failure points the user to F3, which refreshes the
            ' local user list, and then switches to offline mode.
            If InStr(msgerro, "Authentication to host") > 0 Or InStr(msgerro, "Unable to connect") > 0 Then

                LblStatusServidor.Text = "Não foi possível autenticar no servidor! Aperte F3"
                Iniciaemmodooffline()
            Else
                LblStatusServidor.Text = "ERRO: " & msgerro
            End If

            Return False
        Else
            If IsNothing(usuariosnews) = False Then

                ' Users arrive as 9-field records: field 0 code, 1 name, 3 a flag where "0" hides
                ' the user. For example, 18 items give two users, at f = 0 and f = 9. The text
                ' "name - code" is what entrarnosistema splits on " - ".
                For f = 0 To usuariosnews.Count - 1 Step 9
                    If usuariosnews(f + 3) <> "0" Then


                        combousuarios.Items.Add(usuariosnews(f + 1) & " - " & usuariosnews(f))
                    End If

                Next
            End If
            ' Option 900 holds the index saved by cmdentrar_Click. An index outside the list
            ' leaves nothing selected, so a saved "5" with three items is ignored. A blank or
            ' non-numeric value selects the master entry.
            Dim usuarioultimoacesso As String = classeconfiguracoes.Retorna_opcaotexto_padrao("900", App_Path)
            If usuarioultimoacesso <> "" And IsNumeric(usuarioultimoacesso) Then
                If Convert.ToInt16(usuarioultimoacesso) <= combousuarios.Items.Count - 1 Then
                    combousuarios.SelectedIndex = Convert.ToInt16(usuarioultimoacesso)
                End If
            Else
                combousuarios.SelectedIndex = 0
            End If

            Return True
        End If

    End Function

    Private Sub FrmBoasVindas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Cancelamodocoletaauto()
            Case Keys.F1 'Abre Opções do Software
                FrmSobre.Show()
            Case Keys.F3 'USADO PARA FORÇAR ATUALIZAR USUÁRIOS OFFLINE
                ' F3 refreshes the local user store and then reloads the combo from that store,
                ' not from the server.
                If AtualizarUsuariosOffline() = True Then
                    Carregacombousuarios(True)
                    combousuarios.Focus()
                    LblStatus.Text = "Usuários Atualizados com Sucesso!"
                    LblStatus.BackColor = Color.Transparent
                    LblStatusServidor.Text = ""
                Else
                    LblStatus.Text = "Erro ao atualizar dados de Usuários!"
                    Exit Sub
                End If
            Case Keys.F4 'Abre modo multiempresa
                AbrirOpcoesModoMultiempresas()
            Case Keys.F5 'Abre Opções do Software na aba de Atualizações
                FrmSobre.Show()
                FrmSobre.Text = "Atualização do " & nomeaplicativo
                FrmSobre.Tabopcoesajuda.SelectedIndex = 1
            ' Deleting config.ini and restarting makes Load show the identification frame, as on a
            ' first run. Nothing happens if the file is already gone.
            Case Keys.F6 'Exclui arquivo de config da pasta da aplicação
                Dim arquivoconfig As String = App_Path() & "config.ini"
                If MsgBox("Deseja RESTAURAR a configuração padrão do sistema?", vbQuestion + vbYesNo, nomeaplicativo) = vbYes Then
                    If ArquivoExiste(arquivoconfig) Then
                        Kill(arquivoconfig)
                        Application.Restart()
                    End If
                End If


            Case Keys.F9 'Utilizado para Ativação/Cadastrar novo cliente/Renovar contrato
                Abreatvausocliente()
            Case Keys.F2
            Case Keys.F7

            Case Keys.F8

        End Select
    End Sub
    ''' <summary>
    ''' Stops any collection countdown, then lists the companies registered in the local store for
    ''' switching.
    ''' </summary>
    Sub AbrirOpcoesModoMultiempresas()
        Cancelamodocoletaauto()
        Txtsenha.Focus()
        DoEvents()
        BarraStatus.Text = "Modo Multi-Empresas"
        Framedadosempresa.Visible = False
        Frameusuarios.Visible = False
        FrameIdentificaEmpregador.Visible = False
        Frameselecionarempresa.Visible = True
        Dim datasevariavel As New List(Of String)
        datasevariavel = classebuscaoffline.RetornaDadosCNPJsCadastrados(ConexaoClienteCNPJ)

        comboempresacnpjcodigo.Items.Clear()
        ' Companies come as triples: field fh+1 is the CNPJ and fh+2 the code; field fh is not
        ' used here. The text "CNPJ | code" is split again in CMDENTRARCNPJ_Click.
        For fh = 0 To datasevariavel.Count - 1 Step 3
            Dim textoitens As String = datasevariavel(fh + 1) & " | " & datasevariavel(fh + 2)
            comboempresacnpjcodigo.Items.Add(textoitens)
        Next
        If comboempresacnpjcodigo.Items.Count > 0 Then
            comboempresacnpjcodigo.SelectedIndex = 0
        End If

        comboempresacnpjcodigo.Focus()

    End Sub
    Private Sub Cmdincluinovaempresa_Click(sender As Object, e As EventArgs) Handles Cmdincluinovaempresa.Click
        Frameselecionarempresa.Visible = False
        Frameidentifica.Visible = True
        FrameIdentificaEmpregador.Visible = True
        CmdVerificaEmpregador.Visible = True
    End Sub

    Private Sub CmdCancelar_Click(sender As Object, e As EventArgs) Handles CmdCancelar.Click
        Frameselecionarempresa.Visible = False
        Frameusuarios.Visible = True
    End Sub

    Private Sub CMDENTRARCNPJ_Click(sender As Object, e As EventArgs) Handles CMDENTRARCNPJ.Click
        Dim cnpjempresa = ""
        Dim codigoempresa As String = ""
        Dim textocombo As String = comboempresacnpjcodigo.Text
        ' Splits "CNPJ | code" around the pipe and drops the spaces on each side. For example, "A
        ' | 7" has its pipe at 3, so the CNPJ is Mid(1, 1) = "A" and the code is Mid(5) = "7".
        ' Without a pipe both stay empty.
        Dim buscapipe = InStr(textocombo, "|")
        If buscapipe > 0 Then
            cnpjempresa = Mid(textocombo, 1, buscapipe - 2)
            codigoempresa = Mid(textocombo, buscapipe + 2)

        End If

        PicFoto.Image = Piclogocarbon.Image
        ' The photo folder is renamed from the current CNPJ to the chosen one before activation,
        ' whatever activation then returns.
        RenomearPastaFotos(ConexaoClienteCNPJ, cnpjempresa)
        combousuarios.Items.Clear()
        Dim strbanconova = FuncoesPrincipais.Utilitarios.RetornaStrConexaobasenova(cnpjempresa, tipobasedados, StrConexaoclientesuso)
        If FuncoesPrincipais.AtivarsistemaNovoCNPJ(cnpjempresa, codigoempresa, strbanconova, False, CarbonCarregando1, Me.Height, Me.Width) = True Then
            ' After a successful activation, CNPJUSO, the encrypted STRCON and TIPOBASE are saved
            ' before Restart, so the next Load opens the new company.
            classeconfiguracoes.Escreve_INI("CNPJUSO", "01", cnpjempresa, App_Path)
            Dim conexaoclientecriptografada As String = Crypto.Encrypt(strbanconova, "CHAVE_CRIPTOGRAFIA_AQUI")
            classeconfiguracoes.Escreve_INI("STRCON", "01", conexaoclientecriptografada, App_Path)
            classeconfiguracoes.Escreve_INI("TIPOBASE", "01", tipobasedados, App_Path)

            Application.Restart()
        End If
    End Sub

    Private Sub CmdRealizaTeste_Click(sender As Object, e As EventArgs) Handles CmdRealizaTeste.Click

        Abreatvausocliente()

    End Sub
    Private Sub Abreatvausocliente()
        ' Hands the typed CNPJ to the activation form, starts its lookup, and closes this form.
        FrmAtivarUso.Show()
        FrmAtivarUso.TxtCNPJ.Text = txtcnpj.Text
        FrmAtivarUso.TxtCNPJ.Focus()
        FrmAtivarUso.ConsultaCNPJAtiva()
        Close()
    End Sub
    Private Sub cmdentrar_Click(sender As Object, e As EventArgs) Handles cmdentrar.Click
        If combousuarios.Text.Trim = "" Then
            epErro.SetError(combousuarios, "Selecione um Usuário na Lista")
            Exit Sub
        End If
        ' The index is saved before any check, so it is kept even when login then fails.
        classeconfiguracoes.Gravar_opcaotexto_padrao("900", Convert.ToString(combousuarios.SelectedIndex), App_Path)
        If (Configuracoes.Retorna_opcao_padrao("207", App_Path)) Then

            If MsgBox("O modo OFFLINE está ativo!" & vbCr & "Deseja alternar para o modo ONLINE?", vbQuestion + vbYesNo, nomeaplicativo) = vbYes Then
                ' The offline flag must be cleared first; otherwise VerificarStatusEmpregador
                ' returns straight into offline mode without asking the server.
                Configuracoes.Gravar_opcao_padrao("207", False, App_Path)

                If VerificarStatusEmpregador(ConexaoClienteCNPJ) Then
                    ModoOffline = False
                    Configuracoes.Gravar_opcao_padrao("207", False, App_Path)
                End If
            End If

        End If
        entrarnosistema()


    End Sub
    Private Sub entrarnosistema()

        Dim senhaentrada As String = ""

        Dim dadosuseronline As New List(Of String)
        Dim codigo As String = ""
        Dim local As Integer = 0
        ' More than one entry is needed because index 0 is always the master entry. With no real
        ' users loaded, login is refused even for the master.
        If combousuarios.Items.Count > 1 Then
            If Txtsenha.Text.Trim = "" Then
                epErro.SetError(Txtsenha, "Campo SENHA não pode ser vazio!")
                Exit Sub
            End If
        Else
            epErro.SetError(combousuarios, "Não Há Usuários na Lista!")
            Exit Sub
        End If
        ' An attempt is used up before the lookup, so lookup errors also count against the three
        ' tries.
        numtenta = numtenta - 1

        ' The code is the text after " - ". For "JOAO - 12", local = 5, and Mid starts at 8,
        ' giving "12"; the length asked for runs past the end, which Mid allows.
        local = InStr(combousuarios.Text, " - ")
        codigo = Mid(combousuarios.Text, local + 3, Len(combousuarios.Text) - local)

        ' Element 0 is "NAOENCONTRADO", "ERRO" (with 1 message and 2 code), or a record in which 1
        ' is the name, 7 the company and 8 the password.
        dadosuseronline = classeusuarios.Retornadadosusuario(codigo, tipobasedados, ConexaoClienteCrypt)

        Select Case dadosuseronline(0)

            Case "NAOENCONTRADO"

                ' The master user is not in the user table. Its password is field 7 of the server
                ' customer record, decrypted.
                If codigo = "0000" Then 'USUÁRIO MASTER
                    Dim dadosmaster As List(Of String) = classebuscaclienteuso.retornadadosclienteusoservidorVIACNPJ(ConexaoClienteCNPJ, StrConexaoclientesuso)
                    ' Not-found and error replies have fewer than eight elements, so the password
                    ' is empty and the code falls through to "USUÁRIO NÃO ENCONTRADO".
                    Dim senhausuariomaster As String = If(dadosmaster.Count > 7, dadosmaster.Item(7), "") 'INEXISTENTE OU ERRO: SEM SENHA

                    If Txtsenha.Text <> "" And senhausuariomaster <> "" Then
                        senhausuariomaster = Crypto.Decrypt(senhausuariomaster, "CHAVE_CRIPTOGRAFIA_AQUI")
                        If Txtsenha.Text = senhausuariomaster Then
                            Dim cont As Integer = 1
                            ' Adds pairs (id, 1) for ids 1 to 400, 800 entries in all, to the
                            ' global permission list. Nothing is cleared first.
                            Do
                                listapermissoesdousuario.Add(cont)
                                listapermissoesdousuario.Add(1)
                                cont = cont + 1
                            Loop While cont <= 400
                            EmpresaUsuarioLogado = "1"
                            NomeUsuarioLogado = "USUÁRIO MASTER"
                            CodigoUsuarioLogado = codigo
                            FrmTelaPrincipal.Show()
                            FrmTelaPrincipal.Text = nomeaplicativo & " - USUÁRIO MASTER"
                            Close()
                            Exit Sub
                        End If
                    End If

                End If


                LblStatus.Text = "USUÁRIO NÃO ENCONTRADO: " & codigo
                Exit Sub


            Case "ERRO"
                Dim errocod As String = dadosuseronline(2)
                Select Case errocod
                    ' Error code "5" makes the code look the user up in the local store and switch
                    ' to offline mode instead of failing.
                    Case "5"
                        dadosuseronline = classebuscaoffline.Retornadadosusuarios(codigo, ConexaoClienteCNPJ)
                        If dadosuseronline.Count >= 8 Then
                            senhaentrada = dadosuseronline(8)
                        End If

                        Iniciaemmodooffline()
                    Case Else
                        LblStatus.Text = "ERRO: " & dadosuseronline(2) & " - " & dadosuseronline(1)
                        Exit Sub

                End Select


            Case Else
                senhaentrada = dadosuseronline(8)

        End Select
        If IsNothing(senhaentrada) = True Then
            senhaentrada = ""
        End If


        ' An exact, case-sensitive text comparison. An empty stored password never matches.
        If Txtsenha.Text = senhaentrada And senhaentrada.Trim <> "" Then


            ' Permissions and the local store are refreshed only online; offline login keeps
            ' whatever permission list the global already holds.
            If ModoOffline = False Then

                ' Strips the mask so the local file name holds digits only. For example,
                ' "12.345.678/0001-90" becomes "baseoffline12345678000190.sqlite".
                Dim CnpjParaPasta As String = ConexaoClienteCNPJ
                CnpjParaPasta = CnpjParaPasta.Replace(".", "")
                CnpjParaPasta = CnpjParaPasta.Replace("/", "")
                CnpjParaPasta = CnpjParaPasta.Replace("\", "")
                CnpjParaPasta = CnpjParaPasta.Replace("-", "")
                CnpjParaPasta = CnpjParaPasta.Trim
                ' The local store is created and filled only once, at the first online login for
                ' this CNPJ. Later offline logins then have users to check.
                If ArquivoExiste(App_Path() & "baseoffline" & CnpjParaPasta & ".sqlite") = False Then
                    If (New DadosLocalDBLite).CriarBasedeDadosOffline(CnpjParaPasta, StrConexaoclientesuso, False) = True Then
                        AtualizarUsuariosOffline()

                    End If

                End If
                listapermissoesdousuario = classeusuarios.Retornalistapermissoesdousuario(codigo, tipobasedados, ConexaoClienteCrypt)
            End If
            ' dadosuseronline holds either the server record or the local record, depending on the
            ' branch taken above.
            EmpresaUsuarioLogado = dadosuseronline(7)
            NomeUsuarioLogado = dadosuseronline(1)
            CodigoUsuarioLogado = codigo
            ' A checked box saves the password encrypted under option 9876; an unchecked box
            ' clears both the flag and the text.
            If Chklembrarsenha.Checked Then
                classeconfiguracoes.Gravar_opcao_padrao("9876", True, App_Path)
                Dim senhaparagravar As String = Crypto.Encrypt(Txtsenha.Text, "CHAVE_CRIPTOGRAFIA_AQUI")
                classeconfiguracoes.Gravar_opcaotexto_padrao("9876", senhaparagravar, App_Path)
            Else
                classeconfiguracoes.Gravar_opcao_padrao("9876", False, App_Path)
                classeconfiguracoes.Gravar_opcaotexto_padrao("9876", "", App_Path)
            End If
            FrmTelaPrincipal.Show()
            If ModoOffline = True Then
                ' In offline mode, toolbar items 0, 2, 3 and 5 of the main form are disabled.
                FrmTelaPrincipal.BarraFerramentasPontoDigital.Items(0).Enabled = False
                FrmTelaPrincipal.BarraFerramentasPontoDigital.Items(2).Enabled = False
                FrmTelaPrincipal.BarraFerramentasPontoDigital.Items(3).Enabled = False
                FrmTelaPrincipal.BarraFerramentasPontoDigital.Items(5).Enabled = False
                FrmTelaPrincipal.BarraFerramentasPontoDigital.Visible = True
                FrmTelaPrincipal.LblModoOFFLINE.Visible = True
                FrmTelaPrincipal.StatusServidor.Text = "F7 - Configurações"
            End If
            Close()
        Else
            epErro.SetError(Txtsenha, "Senha Não Confere! Tentativa " & numtenta & " de 3 .")
            Selecionatudo(Txtsenha)
            ' After three failures, End stops the process at once, without closing the forms.
            If numtenta <= 0 Then
                MsgBox("Número de Tentativas Excedido!" & vbCr & "O Sistema será Finalizado!", vbInformation, nomeaplicativo)
                End
            End If
        End If


    End Sub
    Private Sub Iniciaemmodooffline()
        ' The combo is reloaded from the local store before the flag is set, so offline login
        ' checks users that exist locally.
        Carregacombousuarios(True)

        ModoOffline = True
        LblStatusServidor.Text = ""
        LblStatus.Text = "MODO OFFLINE ATIVO"
        LblStatus.ForeColor = Color.White
        LblStatus.BackColor = Color.Red
        ' A visible offline button makes Load set it as AcceptButton.
        CmdColetadePontoOFFLINE.Visible = True
    End Sub

    Private Sub LinkCOntrateagora_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkCOntrateagora.LinkClicked
        Process.Start("https://www.fornecedor.example/pontodigital/index#contact")
    End Sub

    Private Sub Tempousuarios_Tick(sender As Object, e As EventArgs) Handles Tempousuarios.Tick

    End Sub


    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PicFoto.Click

    End Sub

    Private Sub LblStatus_Click(sender As Object, e As EventArgs) Handles LblStatus.Click
        ' Shows the full company name only when the status label still holds the text built at the
        ' end of VerificarStatusEmpregador.
        If InStr(LblStatus.Text, lblcnpjencontrado.Text) > 0 Then

            MsgBox("Empresa: " & Lblrazaosocial.Text, vbInformation, nomeaplicativo)

        End If
    End Sub

    Private Sub LnkReemitirBoleto_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        MsgBox("Boletos Não Encontrados" & vbCr & "Entre em contato com a Fornecedor Exemplo!contato@suporte-fornecedor.example", vbInformation, nomeaplicativo)
    End Sub

    Private Sub Lnkentraremcontato_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Lnkentraremcontato.LinkClicked

        Process.Start("http://www.suporte-fornecedor.example/contato.html")
    End Sub

    Private Sub Chklembrarsenha_CheckedChanged(sender As Object, e As EventArgs) Handles Chklembrarsenha.CheckedChanged

    End Sub
    ''' <summary>
    ''' Hides login and starts the countdown in lbltempo; each tick of tempocoletaauto removes one.
    ''' </summary>
    Private Sub iniciaemmodocoletaauto()

        Frameusuarios.Visible = False

        FrameIdentificaEmpregador.Visible = False
        framecoletaauto.Visible = True
        LblStatus.Text = "Função ""Iniciar em modo Coleta"" Ativada!"
        tempocoletaauto.Start()

    End Sub

    Private Sub tempocoletaauto_Tick(sender As Object, e As EventArgs) Handles tempocoletaauto.Tick
        ' An empty label counts as 0, so the first tick reaches -1 and collection starts at once.
        ' A label of "5" starts after five ticks.
        If lbltempo.Text = "" Then
            lbltempo.Text = 0
        End If
        lbltempo.Text = Convert.ToInt16(lbltempo.Text) - 1

        If Convert.ToInt16(lbltempo.Text) <= 0 Then
            tempocoletaauto.Stop()

            ' A smaller font lets "Iniciando..." fit where the number was; DoEvents paints it
            ' before the slow start.
            lbltempo.Font = New Drawing.Font(lbltempo.Font.Name, 10)
            lbltempo.Text = "Iniciando..."
            DoEvents()
            IniciaColetadePonto()


        End If

    End Sub

    Private Sub IniciaColetadePonto()
        ' Option 33 is passed to the biometric window to choose its reception type.
        Dim tipoponto As Boolean = Configuracoes.Retorna_opcao_padrao("33", App_Path)


        ' Collection runs under a user with code 9999 that is added to the combo here, not loaded
        ' from any store.
        combousuarios.Items.Add("MODO COLETA DE PONTO - 9999")
        combousuarios.Text = "MODO COLETA DE PONTO - 9999"
        CodigoUsuarioLogado = "9999"
        NomeUsuarioLogado = "MODO COLETA DE PONTO"

        ' Show followed by Hide creates and loads the main form before its biometric window is
        ' opened.
        FrmTelaPrincipal.Show()
        FrmTelaPrincipal.Hide()

        FrmTelaPrincipal.JanelaRecepcaoBiometrica(tipoponto)

        coletaauto = True
        Close()

    End Sub

    Private Sub cmdesccancelar_Click(sender As Object, e As EventArgs) Handles cmdesccancelar.Click

        Cancelamodocoletaauto()

    End Sub
    ''' <summary>
    ''' Stops the countdown and returns to the report-by-CPF screen if option 97 is set; otherwise
    ''' it returns to login.
    ''' </summary>
    Public Sub Cancelamodocoletaauto()
        tempocoletaauto.Stop()
        framecoletaauto.Visible = False
        If Configuracoes.Retorna_opcao_padrao("97", App_Path) Then
            IniciamodorelatorioporCPF()
        Else
            Frameusuarios.Visible = True
            Txtsenha.Focus()
            AcceptButton = cmdentrar
        End If

    End Sub

    Private Sub CmdColetadePontoOFFLINE_Click(sender As Object, e As EventArgs) Handles CmdColetadePontoOFFLINE.Click
        ' The offline button forces offline mode even if the server could be reached.
        ModoOffline = True
        IniciaColetadePonto()
    End Sub

    Private Sub combousuarios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combousuarios.SelectedIndexChanged

    End Sub

    Private Sub combousuarios_Click(sender As Object, e As EventArgs) Handles combousuarios.Click

    End Sub

    Private Sub combousuarios_TextChanged(sender As Object, e As EventArgs) Handles combousuarios.TextChanged


        PicFoto.Image = Piclogocarbon.Image
        ' The code for the photo is taken after the first hyphen in the text, skipping "- ". A
        ' name that contains a hyphen gives text that is not the code.
        Dim posicao = InStr(combousuarios.Text, "-")
        If posicao > 0 Then
            If PreencheFotoJanela(Mid(combousuarios.Text, posicao + 2), PicFoto, 9, False) = False Then
                PicFoto.Image = Piclogocarbon.Image
            End If
        End If

    End Sub

    Private Sub txtcnpj_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles txtcnpj.MaskInputRejected

    End Sub

    Private Sub txtcnpj_GotFocus(sender As Object, e As EventArgs) Handles txtcnpj.GotFocus
        ' While the CNPJ field has focus, Enter runs the employer check.
        AcceptButton = CmdVerificaEmpregador
    End Sub

    Private Sub OptPessoaFisica_CheckedChanged(sender As Object, e As EventArgs) Handles OptPessoaFisica.CheckedChanged

        If OptPessoaFisica.Checked Then
            Lbltipocnpj.Text = "CPF:"
            ' The CPF mask gives 14 characters, so VerificarStatusEmpregador does not pad it.
            txtcnpj.Mask = "000,000,000-00"
        Else
            Lbltipocnpj.Text = "CNPJ:"
            txtcnpj.Mask = "00,000,000/0001-00"
        End If

    End Sub

    Private Sub cmdlimpar_Click(sender As Object, e As EventArgs) Handles cmdlimpar.Click
        cmdlimpar.Visible = False
        cmdemiterelatoriodeponto.Enabled = False
        lblnomefuncionario.Text = ""
        txtcpf.Text = ""
        lblcodfuncionario.Text = ""
        cmdtrocar.Visible = False
        txtcpf.Focus()
    End Sub

    Private Sub cmdtrocar_Click(sender As Object, e As EventArgs) Handles cmdtrocar.Click
        Dim rtnfuncionario As New List(Of String)
        ' The current employee code is passed as the fourth argument. A numeric, non-zero code in
        ' element 0 replaces the employee shown, with the name taken from element 3.
        rtnfuncionario = classebuscafuncionarios.Retornadadosfuncionariosviacpf(txtcpf.Text, tipobasedados, ConexaoClienteCrypt, lblcodfuncionario.Text)
        Dim statusfunc As String = rtnfuncionario(0)
        If statusfunc <> "" And statusfunc <> "0" And IsNumeric(statusfunc) = True Then
            lblcodfuncionario.Text = statusfunc
            lblnomefuncionario.Text = rtnfuncionario(3)
            lblnomefuncionario.ForeColor = Color.Green
            cmdemiterelatoriodeponto.Enabled = True
            cmdlimpar.Visible = True
            AcceptButton = cmdemiterelatoriodeponto
            combodia.Focus()
        End If

    End Sub

    Private Sub cmdemiterelatoriodeponto_Click(sender As Object, e As EventArgs) Handles cmdemiterelatoriodeponto.Click
        epErro.Clear()

        ' Builds dd/MM/yyyy text from the combos. Month index 2 with day "15" gives "15/03/" plus
        ' the year text; an invalid result is refused before any work starts.
        Dim diaselecionadoini As String = combodia.Text & "/" & Format(combomes.SelectedIndex + 1, "0#") & "/" & comboano.Text.Trim
        Dim diaselecionadofim As String = combodia1.Text & "/" & Format(combomes1.SelectedIndex + 1, "0#") & "/" & comboano1.Text.Trim
        If IsDate(diaselecionadoini) = False Then
            epErro.SetError(comboano, "Data de Início Inválida!")
            combodia.Focus()
            Exit Sub
        End If
        If IsDate(diaselecionadofim) = False Then
            epErro.SetError(comboano1, "Data Final Inválida!")
            combodia1.Focus()
            Exit Sub
        End If
        LblStatus.Text = "Gerando Relatório... Aguarde..."

        DoEvents()
        ' Night-shift limits come from options 63 and 64. ":00" is appended, then one second is
        ' taken off, so "22:00" becomes "21:59:59". The defaults are what "22:00" and "05:00"
        ' would produce.
        Dim fimnoturno As String = classeconfiguracoes.Retorna_opcaotexto_padrao("64", App_Path)
        Dim inicionoturno As String = classeconfiguracoes.Retorna_opcaotexto_padrao("63", App_Path)
        inicionoturno = inicionoturno & ":00"
        If IsDate(inicionoturno) = False Then
            inicionoturno = "21:59:59"
        Else
            Dim datainicionoturno As Date = CDate(inicionoturno)
            inicionoturno = Format(datainicionoturno.AddSeconds(-1), "HH:mm:ss")
        End If

        fimnoturno = fimnoturno & ":00"
        If IsDate(fimnoturno) = False Then
            fimnoturno = "04:59:59"
        Else
            Dim datafimnoturno As Date = CDate(fimnoturno)
            fimnoturno = Format(datafimnoturno.AddSeconds(-1), "HH:mm:ss")
        End If
        Dim caminhopasta As String = ""

        Dim opcaorelatorio As Boolean
        Dim atribuifolgaferiado As Boolean
        Dim tempotolerancia As Integer
        Dim verificatolerancia As Boolean
        Dim aplicaTorreselect As Boolean
        Dim descontadiasfalta As Boolean
        Dim separafolgaferiado As Boolean
        Dim percentualfolga As String
        Dim exibeHentrada As Boolean
        Dim incluicargo As Boolean
        Dim incluisetor As Boolean
        Dim opcaoch As Boolean
        Dim exibesomadiaria As Boolean
        Dim exiberesumo As Boolean
        Dim adicionalnoturno As Boolean
        Dim imprimelogo As Boolean
        Dim incluicontadorpagina As Boolean
        Dim bancodehoras As Boolean
        Dim controleHEeDevedora As Boolean, diferenciahe As Boolean

        IniciaCarbonCarregando(CarbonCarregando1, "Carregando informações iniciais..." & vbCr & "Aguarde...", Me.Height, Me.Width)
        opcaorelatorio = Configuracoes.Retorna_opcao_padrao("8014", App_Path)
        atribuifolgaferiado = Configuracoes.Retorna_opcao_padrao("42", App_Path)
        tempotolerancia = Configuracoes.Retorna_opcaoint_padrao("24", App_Path)
        verificatolerancia = Configuracoes.Retorna_opcao_padrao("8015", App_Path)
        aplicaTorreselect = Configuracoes.Retorna_opcao_padrao("103", App_Path)
        descontadiasfalta = Configuracoes.Retorna_opcao_padrao("8016", App_Path)
        separafolgaferiado = Configuracoes.Retorna_opcao_padrao("8023", App_Path)
        percentualfolga = Configuracoes.Retorna_opcaotexto_padrao("121", App_Path)
        exibeHentrada = Configuracoes.Retorna_opcao_padrao("168", App_Path)
        incluicargo = Configuracoes.Retorna_opcao_padrao("183", App_Path)
        incluisetor = Configuracoes.Retorna_opcao_padrao("8024", App_Path)
        opcaoch = Configuracoes.Retorna_opcao_padrao("8011", App_Path)
        exibesomadiaria = Configuracoes.Retorna_opcao_padrao("8012", App_Path)
        exiberesumo = Configuracoes.Retorna_opcao_padrao("8013", App_Path)
        adicionalnoturno = Configuracoes.Retorna_opcao_padrao("8026", App_Path)
        imprimelogo = Configuracoes.Retorna_opcao_padrao("10", App_Path)
        incluicontadorpagina = Configuracoes.Retorna_opcao_padrao("09", App_Path)
        bancodehoras = Configuracoes.Retorna_opcao_padrao("8022", App_Path)
        controleHEeDevedora = Configuracoes.Retorna_opcao_padrao("8025", App_Path)
        diferenciahe = Configuracoes.Retorna_opcao_padrao("8017", App_Path)

        Dim percentualextra50 As String = Configuracoes.Retorna_opcaotexto_padrao("130", App_Path)
        Dim percentualextra100 As String = Configuracoes.Retorna_opcaotexto_padrao("131", App_Path)

        Dim descontadiafaltabanco As Boolean = Configuracoes.Retorna_opcao_padrao("99", App_Path)
        Dim modobancoresumido As Boolean = Configuracoes.Retorna_opcao_padrao("8027", App_Path)
        Dim tamanhofonte As Integer = Configuracoes.Retorna_opcaoint_padrao("8027", App_Path)
        Dim toleranciabh As String
        toleranciabh = Configuracoes.Retorna_opcaotexto_padrao("03", App_Path)


        ' A blank or non-numeric bank-of-hours tolerance becomes 0 before Int() below.
        If toleranciabh = "" Or IsNumeric(toleranciabh) = False Then
            toleranciabh = 0
        End If
        ' Blank overtime percentages fall back to 100 and 50.
        If percentualextra100.Trim = "" Then
            percentualextra100 = "100"
        End If
        If percentualextra50.Trim = "" Then
            percentualextra50 = "50"
        End If
        Dim arraynomefisicorel() As String

        ' File name: app folder + "relatorioconvencional" + start day, month and year + "_" + end
        ' day, month and year + ".html". Day and month are not zero-padded.
        ReDim arraynomefisicorel(9)
        arraynomefisicorel(0) = App_Path()
        arraynomefisicorel(1) = "relatorioconvencional"
        arraynomefisicorel(2) = CDate(diaselecionadoini).Day
        arraynomefisicorel(3) = Mid((CDate(diaselecionadoini).Month).ToString, 1, 3)
        arraynomefisicorel(4) = CDate(diaselecionadoini).Year
        arraynomefisicorel(5) = "_"
        arraynomefisicorel(6) = CDate(diaselecionadofim).Day
        arraynomefisicorel(7) = Mid((CDate(diaselecionadofim).Month).ToString, 1, 3)
        arraynomefisicorel(8) = CDate(diaselecionadofim).Year
        arraynomefisicorel(9) = ".html"
        Dim nomefisicorel As String = String.Concat(arraynomefisicorel)


        IniciaCarbonCarregando(CarbonCarregando1, "Gerando Relatórios..." & vbCr & "Aguarde...", Me.Height, Me.Width)
        ' The cancel flag is reset before generation, so an earlier cancellation does not stop
        ' this report.
        Relatorios.cancelaemissaorelatorio = False

        DoEvents()


        Dim retornocalculo As New List(Of String)
        Dim listafunc As New List(Of String)
        ' Only the employee found by CPF is sent to the report.
        listafunc = classebuscafuncionarios.Retornadadosfuncionarios(lblcodfuncionario.Text, tipobasedados, ConexaoClienteCrypt, False, False)
        Dim percentualsintetico As String
        Dim temposintetico As String
        Dim tiposintetico As String
        percentualsintetico = Configuracoes.Retorna_opcaotexto_padrao("57", App_Path)
        temposintetico = Configuracoes.Retorna_opcaotexto_padrao("58", App_Path)
        tiposintetico = Configuracoes.Retorna_opcaoint_padrao("11", App_Path)

        Dim opcoesRel As New zalratec.Relatorios.OpcoesRelatorioObj

        opcoesRel.tipobasedados = Str(tipobasedados)
        opcoesRel.ConexaoClienteCrypt = ConexaoClienteCrypt
        opcoesRel.datainicio = CDate(diaselecionadoini)
        opcoesRel.datafim = CDate(diaselecionadofim)
        opcoesRel.inicionoturno = inicionoturno
        opcoesRel.fimnoturno = fimnoturno
        opcoesRel.caminhopastapdf = caminhopasta
        opcoesRel.caminhohtml = nomefisicorel
        opcoesRel.listafuncionarios = listafunc
        opcoesRel.imprimelogo = imprimelogo
        opcoesRel.bancodehoras = bancodehoras
        opcoesRel.apresentacao = opcaorelatorio
        opcoesRel.incluisetor = incluisetor
        opcoesRel.incluicargo = incluicargo
        opcoesRel.opcaoch = opcaoch
        opcoesRel.exibesomadiaria = exibesomadiaria
        opcoesRel.atribuifolgaferiado = atribuifolgaferiado
        opcoesRel.verificatolerancia = verificatolerancia
        opcoesRel.tempotolerancia = tempotolerancia
        opcoesRel.exiberesumo = exiberesumo
        opcoesRel.controleHEeDevedora = controleHEeDevedora

        opcoesRel.descontadiasfalta = descontadiasfalta
        opcoesRel.diferenciahe = diferenciahe
        opcoesRel.separafolgaeferiado = separafolgaferiado
        opcoesRel.percentualextra50 = percentualextra50
        opcoesRel.percentualextra100 = percentualextra100
        opcoesRel.percentualfolga = percentualfolga
        opcoesRel.adicionalnoturno = adicionalnoturno
        opcoesRel.contadorpagina = incluicontadorpagina
        opcoesRel.nomeaplicativo = nomeaplicativo
        opcoesRel.versaoplataforma = FrmSobre.lblversao.Text
        opcoesRel.descontadiafaltabanco = descontadiafaltabanco
        opcoesRel.tamanhofonte = tamanhofonte
        opcoesRel.modobancoresumido = modobancoresumido
        opcoesRel.toleranciabancodehoras = Int(toleranciabh)
        opcoesRel.tiposintetico = tiposintetico
        opcoesRel.temposintetico = temposintetico
        opcoesRel.percentualsintetico = percentualsintetico
        retornocalculo = Relatorios.GerarRelatorioConvencionaldePonto(opcoesRel)
        ' The first ten characters of element 0 name the outcome. Any other value means success,
        ' with the HTML in every third element starting at index 2.
        Select Case Mid(retornocalculo(0), 1, 10)
            Case "NAOSELECIO"
                LblStatus.Text = "Selecione um funcionário na Lista!"
                CarbonCarregando1.Visible = False
            Case "ERRODADOSF"
                FrmTelaPrincipal.StatusServidor.Text = "Não foi possível carregar os dados do Funcionário: " & retornocalculo(0)
            Case "CANCELADA!"
                FrmTelaPrincipal.StatusServidor.Text = "Emissão de Relatório CANCELADA com Sucesso!"
            Case Else
                Dim texashtml As String = ""
                CarbonCarregando1.Text = "Abrindo no navegador..."
                For fh = 0 To retornocalculo.Count - 1 Step 3
                    texashtml = texashtml & retornocalculo(fh + 2)
                Next
                ' The joined HTML is written to the named file, which the system's default program
                ' then opens.
                System.IO.File.WriteAllText(nomefisicorel, texashtml)


                Process.Start(nomefisicorel)

                LblStatus.Text = "Relatório Emitido com Sucesso!"
        End Select

        ' The loading overlay is hidden after every outcome.
        CarbonCarregando1.Visible = False

    End Sub

    Private Sub cmdvoltarelatorio_Click(sender As Object, e As EventArgs) Handles cmdvoltarelatorio.Click
        frameemiterelatorioponto.Visible = False
        Frameusuarios.Visible = True
        Txtsenha.Focus()
    End Sub

    Private Sub txtcpf_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles txtcpf.MaskInputRejected

    End Sub

    Private Sub txtcpf_TextChanged(sender As Object, e As EventArgs) Handles txtcpf.TextChanged
        ' In the mask "000,000,000-00", characters 13 and 14 are the last two digits, so the
        ' lookup runs only once the CPF is complete.
        If IsNumeric(Mid(txtcpf.Text, 13, 2)) Then
            Dim rtnfuncionario As New List(Of String)
            rtnfuncionario = classebuscafuncionarios.Retornadadosfuncionariosviacpf(txtcpf.Text, tipobasedados, ConexaoClienteCrypt, "")
            Dim statusfunc As String = rtnfuncionario(0)
            If statusfunc <> "" And statusfunc <> "0" And IsNumeric(statusfunc) = True Then

                Dim Numverificacpf As Integer = classebuscafuncionarios.verificaquantoscpfscadastrados(txtcpf.Text, tipobasedados, ConexaoClienteCrypt)

                ' More than one employee with this CPF shows cmdtrocar, which asks for another
                ' employee with the same CPF.
                If Numverificacpf > 1 Then
                    cmdtrocar.Visible = True
                Else
                    cmdtrocar.Visible = False
                End If
                lblcodfuncionario.Text = statusfunc
                lblnomefuncionario.Text = rtnfuncionario(3)
                lblnomefuncionario.ForeColor = Color.Green
                Frameperiodo.Visible = True
                cmdemiterelatoriodeponto.Enabled = True
                cmdlimpar.Visible = True
                AcceptButton = cmdemiterelatoriodeponto
                combodia.Focus()
            Else
                ' The employee code is cleared so that a report cannot be sent for the previous
                ' employee.
                lblnomefuncionario.Text = "FUNCIONÁRIO NÃO LOCALIZADO"
                lblnomefuncionario.ForeColor = Color.Red
                lblcodfuncionario.Text = ""
                cmdemiterelatoriodeponto.Enabled = False

            End If

        End If

    End Sub

    Private Sub framecoletaauto_Paint(sender As Object, e As PaintEventArgs) Handles framecoletaauto.Paint

    End Sub
End Class
