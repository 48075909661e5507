Imports System.Net
Imports System.Web
Imports System.ComponentModel
Public Class FrmSobre
    ''' <summary>
    ''' Holds the company fields that ContactarSuporte loads. Visiting the support tab fills the
    ''' list, and Cmdenviamensagem_Click reads it again when it builds the message body.
    ''' </summary>
    Dim classebuscaempresas As New zalratec.Dadosempresas
    Dim listadadosempresas As New List(Of String)
    ''' <summary>
    ''' A new WebClient is created for each update attempt in AtualizaSistema. Its progress and
    ''' completion events drive ProgressBar1 and OnFileDownloadCompleted.
    ''' </summary>
    Dim wc As WebClient
    Public AtualizandoSistema As Boolean
    ''' <summary>
    ''' Local path where the downloaded installer is saved and later started. It is only set in
    ''' janelaatualizasistema, so that method must run before AtualizaSistema.
    ''' </summary>
    Dim caminhoarquivozipadodestino As String = ""
    ''' <summary>
    ''' Remembers whether the main window was visible before the update hid it. The completion
    ''' handler and the error paths show it again only in that case.
    ''' </summary>
    Dim telaprincipalvisivel As Boolean
    ''' <summary>
    ''' Sets the titles and shows the configuration-saving frame only when the application name is
    ''' "Carbon Services". It then fills the update tab.
    ''' </summary>
    Private Sub FrmSobre_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblnomeaplicativo.Text = nomeaplicativo
        Me.Text = "Sobre o " + nomeaplicativo
        If nomeaplicativo = "Carbon Services" Then
            Framegravaconfiguracoes.Visible = True
        End If
        Call janelaatualizasistema()
    End Sub
    ''' <summary>
    ''' Public so the update tab can be refreshed from elsewhere. It copies the running version into
    ''' lblversaoatual and reads the auto-check option and server parameters 11 and 12. It finishes
    ''' by retitling the window, which replaces the "Sobre o" title set in Load.
    ''' </summary>
    Public Sub janelaatualizasistema()
        lblversaoatual.Text = lblversao.Text
        ' The box is only ever ticked here, never cleared. Setting Checked raises
        ' Chkverificatualizacao_CheckedChanged, which writes option 9011 back as True.
        If Configuracoes.Retorna_opcao_padrao("9011", App_Path) = True Then
            Chkverificatualizacao.Checked = True
        End If
        caminhoarquivozipadodestino = App_Path() & "pontodigital.exe"
        Configuracoes.RetornaParametrosServidor(StrConexaoclientesuso, 11, False)
        ' With the third argument True, parameter 11 yields the text shown as the server version.
        ' AtualizaSistema compares that label with lblversaoatual to decide whether to download.
        Dim caminhoarquivoatualizado As String = New zalratec.Dadosconfiguracoes().RetornaParametrosServidor(StrConexaoclientesuso, 11, True)
        lblversaoservidor.Text = caminhoarquivoatualizado
        Dim valorporfuncionario As String
        valorporfuncionario = Configuracoes.RetornaParametrosServidor(StrConexaoclientesuso, 12, False)
        ' An empty result means the parameter is not stored, so the textbox keeps its designed
        ' value.
        If Not valorporfuncionario = "" Then
            Txtvalorporfuncionario.Text = valorporfuncionario
        End If
        Me.Text = "Atualização do " + nomeaplicativo
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Only the percentage is used. WebClient reports it in 0–100, which matches the progress bar's
    ''' default range.
    ''' </summary>
    Private Sub OnDownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        Dim totalBytesToReceive As Long = e.TotalBytesToReceive
        Dim bytesReceived As Long = e.BytesReceived
        Dim percentagem As Integer = e.ProgressPercentage

        ProgressBar1.Value = percentagem
    End Sub

    ''' <summary>
    ''' Runs when the async download ends. A cancellation skips straight to the closing lines. The
    ''' installer is started only on success, while tab index 1 is selected and the user confirms
    ''' with OK. End then terminates the application, so the re-enabling lines never run on that
    ''' path.
    ''' </summary>
    Private Sub OnFileDownloadCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        If Not e.Cancelled Then
            If Not e.Error Is Nothing Then
                FrmTelaPrincipal.StatusServidor.Text = "Erro ao Baixar Pacote..."
                cmdatualiza.Enabled = False
            Else
                If Tabopcoesajuda.SelectedIndex = 1 Then
                    If MsgBox("O Pacote de Atualização foi Baixado com Sucesso!" & vbCr &
                              "Avance a instalação até sua Conclusão." & vbCr &
                              "O Sistema será Finalizado!", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, nomeaplicativo) = MsgBoxResult.Ok Then
                        System.Diagnostics.Process.Start(caminhoarquivozipadodestino)
                        End
                    End If
                End If

            End If
        End If
        ' Reached after a cancellation, an error, an OK/Cancel refusal, or a success while another
        ' tab is selected.
        If telaprincipalvisivel Then FrmTelaPrincipal.Show()
        cmdatualiza.Enabled = True
        chkgravarestauraconfiguracoes.Enabled = True
    End Sub

    ''' <summary>
    ''' Validates the message and reply e-mail, then builds an HTML body from the client id, motive,
    ''' text, logged user and reply address. It sends the body through EnviarEmailSMTPNAORESPONDA
    ''' with the motive as the subject line.
    ''' </summary>
    Private Sub Cmdenviamensagem_Click(sender As Object, e As EventArgs) Handles Cmdenviamensagem.Click
        epErro.Clear()
        Dim emaildestino As String = "contato@suporte-sistema.example"
        Dim Identificador As String
        ' Validation stops at the first empty field, so only that field gets an error mark.
        ' Earlier marks were removed by epErro.Clear above.
        If Txtmensagem.Text.Trim = "" Then
            epErro.SetError(Txtmensagem, "Digite a Mensagem a ser enviada")
            Txtmensagem.Focus()
            Exit Sub
        End If
        If Txtemail.Text.Trim = "" Then
            epErro.SetError(Txtemail, "Digite o e-mail para retorno da Mensagem")
            Txtemail.Focus()
            Exit Sub
        End If
        Dim strconteudomsg As String
        strconteudomsg = "Mensagem: " & Combomotivo.Text & "<br>" + Txtmensagem.Text
        Identificador = "SAC - MOTIVO: " & Combomotivo.Text
        Dim infodacliente As String
        infodacliente = "CNPJ/CPF CLIENTE: " + ConexaoClienteCNPJ
        ' The list is only filled by ContactarSuporte. If company data has not been loaded, the
        ' body carries just the CNPJ/CPF line.
        If listadadosempresas.Count > 4 Then
            infodacliente = infodacliente + "<br> RAZÃO SOCIAL: " & listadadosempresas(1)
            infodacliente = infodacliente + "<br> TELEFONE: " & listadadosempresas(30)
        End If
        Dim infozap As String
        infozap = "WHATSAPP: " + txtzap.Text
        Dim usuariologadoid As String
        usuariologadoid = "USUÁRIO LOGADO: " & CodigoUsuarioLogado & " - " & NomeUsuarioLogado
        Dim resposta As String
        resposta = "EMAIL DE RESPOSTA: <br> " + Txtemail.Text
        Dim Mensagemcorpo = infodacliente & "<br></br>" & strconteudomsg & "<br>" & usuariologadoid & "<br></br>" & resposta
        ' Mask punctuation is stripped before the emptiness test. For example, "(  )    -" becomes
        ' only spaces, trims to "", and the WhatsApp line is left out.
        If Not txtzap.Text.Replace(".", "").Replace("(", "").Replace(")", "").Replace("-", "").Trim = "" Then
            Mensagemcorpo = Mensagemcorpo + "<br>" & infozap
        End If
        resposta = "; " + resposta
        ' On success only the message text is cleared, keeping the e-mail and motive for a
        ' follow-up. On failure the reply e-mail field is flagged.
        If EnviarEmailSMTPNAORESPONDA(Identificador, Mensagemcorpo, emaildestino, True, False, resposta) Then
            MsgBox("MENSAGEM ENVIADA COM SUCESSO!" & vbCrLf & "AGUARDE, VERIFICANDO EM SUA CAIXA DE E-MAIL", MsgBoxStyle.Information, nomeaplicativo)
            Txtmensagem.Text = ""
            Combomotivo.Focus()
        Else
            epErro.SetError(Txtemail, "Verifique o e-mail de resposta!")
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Enviar Mensagem!"
        End If
    End Sub

    Private Sub Tabopcoesajuda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tabopcoesajuda.SelectedIndexChanged
        ' Only the support tab (index 2) triggers loading. Indexes 0 and 1 do nothing here.
        Select Case Tabopcoesajuda.SelectedIndex
            Case 0, 1
                Exit Select
            Case 2
                ContactarSuporte()
                Txtnome.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Resets the motive to the first entry and queries company record "1" only while fewer than 4
    ''' fields are cached, so later visits reuse the list. Fields 33 and 9 prefill e-mail and name
    ''' only when the list has more than 33 entries.
    ''' </summary>
    Public Sub ContactarSuporte()
        Combomotivo.SelectedIndex = 0
        If listadadosempresas.Count < 4 Then
            listadadosempresas = classebuscaempresas.Retornadadosempresas("1", tipobasedados, ConexaoClienteCrypt)
            If listadadosempresas.Count > 33 Then
                Txtemail.Text = listadadosempresas(33) '''EMAIL
                Txtnome.Text = listadadosempresas(9) '''NOME OU RAZÃO SOCIAL
            End If
        End If
    End Sub
    ''' <summary>
    ''' Administrative save reached through the configuration frame. It prompts for the download
    ''' link, prefilled with the stored parameter 11. It then writes parameter 12 (value per
    ''' employee), 13 (emitter version) and 11 (link), each tagged with lblversao.Text.
    ''' </summary>
    Private Sub cmdgravaversaoservidor_Click(sender As Object, e As EventArgs) Handles cmdgravaversaoservidor.Click
        Dim link As String
        Dim Linkatual As String
        Linkatual = Configuracoes.RetornaParametrosServidor(StrConexaoclientesuso, 11, False)
        link = ""
        link = InputBox("Entre com o Link de Atuaização do Sistema (Executável): ", nomeaplicativo, Linkatual)
        ' InputBox returns "" both on Cancel and on an empty entry. Either case aborts before
        ' anything is written.
        If link = "" Then
            FrmTelaPrincipal.StatusServidor.Text = "Operação de Link para atualização cancelada!"
            Exit Sub
        End If
        Dim gravacoes As New zalratec.Dadosconfiguracoes
        Dim valorporfuncionario As String
        valorporfuncionario = Txtvalorporfuncionario.Text

        ' Chooses insert or update by whether the server currently returns a value. A stored blank
        ' value is therefore inserted again rather than updated.
        If Configuracoes.RetornaParametrosServidor(StrConexaoclientesuso, 12, False) = "" Then
            gravacoes.Gravarparametro(lblversao.Text, Txtvalorporfuncionario.Text, "12", (StrConexaoclientesuso))

        Else
            gravacoes.AlterarparametroServidor(lblversao.Text, Txtvalorporfuncionario.Text, "12", StrConexaoclientesuso)
        End If


        Dim gravacoesversaoEmissor As New zalratec.Dadosconfiguracoes
        Dim versaoEmissor As String
        versaoEmissor = Txtversaoemissor.Text

        If Configuracoes.RetornaParametrosServidor(StrConexaoclientesuso, 13, False) = "" Then
            gravacoesversaoEmissor.Gravarparametro(lblversao.Text, (versaoEmissor), "13", (StrConexaoclientesuso))

        Else
            gravacoesversaoEmissor.AlterarparametroServidor(lblversao.Text, (versaoEmissor), "13", StrConexaoclientesuso)
        End If

        Dim gravacoeslink As New zalratec.Dadosconfiguracoes
        Dim retornolink As String
        retornolink = ""
        ' Uses the link read before the prompt, so the choice reflects the server state at the
        ' moment the button was clicked.
        If Linkatual = "" Then
            retornolink = gravacoeslink.Gravarparametro(lblversao.Text, (link), "11", (StrConexaoclientesuso))
            ' A numeric return counts as success. Any other text is shown as the error in the main
            ' window's status.
            If IsNumeric(retornolink) Then
                FrmTelaPrincipal.StatusServidor.Text = "Versão e Link Gravados Com Sucesso no Servidor Principal..."
            Else
                FrmTelaPrincipal.StatusServidor.Text = retornolink
            End If
        Else
            retornolink = gravacoeslink.AlterarparametroServidor(lblversao.Text, (link), "11", StrConexaoclientesuso)
            If IsNumeric(retornolink) Then
                FrmTelaPrincipal.StatusServidor.Text = "Versão e Link ATUALIZADOS Com Sucesso no Servidor Principal..."
            Else
                FrmTelaPrincipal.StatusServidor.Text = retornolink
            End If
        End If
    End Sub
    Private Sub cmdatualiza_Click(sender As Object, e As EventArgs) Handles cmdatualiza.Click
        Call AtualizaSistema()
    End Sub
    ''' <summary>
    ''' Does nothing when the two version labels match. Otherwise it locks the update controls,
    ''' optionally uploads config.ini to the server, hides the main window and starts the async
    ''' download. OnDownloadProgressChanged and OnFileDownloadCompleted finish the work.
    ''' </summary>
    Public Sub AtualizaSistema()
        ' A plain text comparison, so any difference triggers the download. For example, "1.2"
        ' against "1.10" counts as different, even when the server value is older.
        If lblversaoatual.Text = lblversaoservidor.Text Then
            MsgBox("Sua Versão já está Atualizada!", MsgBoxStyle.Information, nomeaplicativo)
        Else
            cmdatualiza.Enabled = False
            chkgravarestauraconfiguracoes.Enabled = False
            telaprincipalvisivel = FrmTelaPrincipal.Visible
            Dim gravacoes As New zalratec.Dadosconfiguracoes
            Dim caminhoarquivozip As String = ""
            caminhoarquivozip = gravacoes.RetornaParametrosServidor(StrConexaoclientesuso, 11, False)
            MsgBox("Será Baixado o Pacote mais recente de instalação o Sistema." & vbCr &
                                 "DESATIVE SEU ANTI-VÍRUS para que o pacote seja iniciado após o Download!", MsgBoxStyle.Information, nomeaplicativo)

            Try
                If chkgravarestauraconfiguracoes.Checked Then

                    Dim strcaminhoarquivoconfiguracao As String = (App_Path() + "config.ini")
                    Dim gravarconfiguracoesnovamente As New zalratec.Dadosconfiguracoes
                    Dim retornoverificasearquivoconfiguracoesexiste As String = gravarconfiguracoesnovamente.Verificasearquivoconfiguracoesexiste(ConexaoClienteCNPJ, ConexaoClienteCrypt)
                    ' A numeric answer of "0" means no configuration is stored yet, so it is
                    ' inserted. Any other number updates it. Non-numeric text is an error shown in
                    ' the status bar. None of these outcomes stop the download.
                    If IsNumeric(retornoverificasearquivoconfiguracoesexiste) Then
                        If retornoverificasearquivoconfiguracoesexiste = "0" Then
                            If gravarconfiguracoesnovamente.Gravarconfiguracoes(ConexaoClienteCNPJ, strcaminhoarquivoconfiguracao, ConexaoClienteCrypt) Then
                                FrmTelaPrincipal.StatusServidor.Text = "Configurações Gravadas Com Sucesso no Servidor!"

                            End If
                        Else
                            If gravarconfiguracoesnovamente.Atualizarconfiguracoes(ConexaoClienteCNPJ, strcaminhoarquivoconfiguracao, ConexaoClienteCrypt) Then
                                FrmTelaPrincipal.StatusServidor.Text = "Configurações Alteradas Com Sucesso no Servidor!"
                            End If
                        End If
                    Else
                        FrmTelaPrincipal.StatusServidor.Text = "Erro ao Verificar Configuração! " + retornoverificasearquivoconfiguracoesexiste
                    End If
                End If


                ' Hidden before downloading. It is shown again by the completion handler or the
                ' catch blocks only if telaprincipalvisivel is set.
                FrmTelaPrincipal.Hide()
                wc = New WebClient()
                AddHandler wc.DownloadProgressChanged, AddressOf OnDownloadProgressChanged
                AddHandler wc.DownloadFileCompleted, AddressOf OnFileDownloadCompleted

                ' DownloadFileAsync returns at once, so this catch only sees synchronous failures
                ' such as New Uri rejecting an empty or malformed link. The outer catch covers the
                ' configuration step, and both restore the UI identically.
                Try
                    wc.DownloadFileAsync(New Uri(caminhoarquivozip),
                       caminhoarquivozipadodestino)
                Catch ex As Exception
                    If telaprincipalvisivel Then FrmTelaPrincipal.Show()
                    cmdatualiza.Enabled = True
                    chkgravarestauraconfiguracoes.Enabled = True
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Realizar Atualização. Pacote: " & caminhoarquivozip & " " & Err.Description
                End Try
            Catch ex As Exception
                If telaprincipalvisivel Then FrmTelaPrincipal.Show()
                cmdatualiza.Enabled = True
                chkgravarestauraconfiguracoes.Enabled = True
                FrmTelaPrincipal.StatusServidor.Text = "Erro ao Realizar Atualização. Pacote: " & caminhoarquivozip & " " & Err.Description
            End Try
        End If
    End Sub
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListaLeitoresCompativeis.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' With nothing selected it exits. Otherwise it opens a product page chosen by the selected
    ''' item's ImageIndex 0–3; any other index does nothing.
    ''' </summary>
    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListaLeitoresCompativeis.Click
        If Me.ListaLeitoresCompativeis.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Select Case Me.ListaLeitoresCompativeis.SelectedItems(0).ImageIndex
            Case 0
                System.Diagnostics.Process.Start("http://fingertech.com.br/pt-br/fingkey-hamster-dx/p")
            Case 1
                System.Diagnostics.Process.Start("https://www.computerid.com.br/produtos/produtos_view.php?c=2&s=1&l=28&p=30")
            Case 2
                System.Diagnostics.Process.Start("https://www.controlid.com.br/automacao-comercial/idbio/")
            Case 3
                System.Diagnostics.Process.Start("http://www.fingertech.com.br/pt-br/fingkey-hamster-iii/p")
        End Select

    End Sub

    Private Sub lblversaoatual_Click(sender As Object, e As EventArgs) Handles lblversaoatual.Click

    End Sub

    Private Sub lblversaoatual_DoubleClick(sender As Object, e As EventArgs) Handles lblversaoatual.DoubleClick
        lblversaoatual.Text = lblversaoatual.Text + "0"
    End Sub

    Private Sub lblversaoservidor_Click(sender As Object, e As EventArgs) Handles lblversaoservidor.Click

    End Sub

    ''' <summary>
    ''' Persists option 9011 on every toggle, including the programmatic tick made in
    ''' janelaatualizasistema.
    ''' </summary>
    Private Sub Chkverificatualizacao_CheckedChanged(sender As Object, e As EventArgs) Handles Chkverificatualizacao.CheckedChanged
        If Chkverificatualizacao.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("9011", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("9011", False, App_Path)
        End If
    End Sub

    Private Sub lblversao_Click(sender As Object, e As EventArgs) Handles lblversao.Click

    End Sub
End Class
