Imports System.Net
Imports System.Net.Mail

Module funcoesEnvioSMTP
    Dim classebuscaclientes As New zalratec.Dadosclientes
    Dim classebuscausuarios As New zalratec.Dadosusuarios
    Dim classebuscafuncionarios As New zalratec.Dadosfuncionarios

    ''' <summary>
    ''' Sends through the server configured in options 08 to 11 and returns True only when Send
    ''' completed.
    ''' </summary>
    Public Function EnviarEmailSMTP(ByVal assunto As String, corpodoemail As String, ByVal destinatario As String, ByVal formatohtml As Boolean, ByVal exibemsgbox As Boolean, imagemnocorpo As String, Optional listaanexos As ListView = Nothing) As Boolean

        Dim servidor As String = Configuracoes.Retorna_opcaotexto_padrao("08", App_Path())
        Dim usuario As String = Configuracoes.Retorna_opcaotexto_padrao("09", App_Path())
        Dim porta As String = Configuracoes.Retorna_opcaotexto_padrao("10", App_Path())
        Dim senha As String = Configuracoes.Retorna_opcaotexto_padrao("11", App_Path())
        Dim enviacopiaemail As Boolean = Configuracoes.Retorna_opcao_padrao("27", App_Path())

        ' Open-invoice notices are never copied, even when option 27 asks for copies.
        If InStr(assunto, "AVISO DE FATURA EM ABERTO") > 0 Then
            enviacopiaemail = False
        End If

        ' With no stored password the send is abandoned without any message, even when exibemsgbox
        ' is True.
        If senha = "" Then
            'entrar no sistema
            Return False
        End If

        'descriptografar a senha

        senha = zalratec.Criptografia.Crypto.Decrypt(senha, "CHAVE_CRIPTOGRAFIA")

        'porta padrão do google = 587
        If porta.Trim() = "" Then porta = "587"

        Dim SmtpMail As SmtpClient = Nothing
        Dim MailMsg As MailMessage = Nothing
Label2:
        Try
            SmtpMail = New SmtpClient()
            MailMsg = New MailMessage()

            SmtpMail.Credentials = New NetworkCredential(usuario, senha)

            ' Port is an Integer, so the text is converted here. Non-numeric text throws inside
            ' the Try and is reported as a send failure.
            SmtpMail.Port = porta ' Port number for SMTP
            SmtpMail.Host = servidor
            MailMsg = New MailMessage()

            ' With option 109 on, mail is sent From the manager address in option 102 while still
            ' logging in as the configured user. If that address is empty, the user is the sender.
            ' The copy goes to whichever address is the sender.
            If Configuracoes.Retorna_opcao_padrao("109", App_Path()) Then
                'enviar por outro servidor
                Dim emailgerente As String = Configuracoes.Retorna_opcaotexto_padrao("102", App_Path())

                If emailgerente <> "" Then
                    MailMsg.From = New MailAddress(emailgerente) ' From address for mail
                    'se pede pra enviar copia para o email administrador

                    If enviacopiaemail Then MailMsg.CC.Add(emailgerente)
                    ' Sending mail to gerente
                Else
                    MailMsg.From = New MailAddress(usuario) ' From address for mail
                    'se pede pra enviar copia para o email administrador

                    If enviacopiaemail Then MailMsg.CC.Add(usuario)
                    ' Sending mail to admin
                End If
            Else
                MailMsg.From = New MailAddress(usuario) ' From address for mail
                'se pede pra enviar copia para o email administrador

                If enviacopiaemail Then MailMsg.CC.Add(usuario)
                ' Sending mail to admin
            End If

            MailMsg.To.Add(destinatario)

            MailMsg.Subject = assunto ' Subject of mail

            MailMsg.IsBodyHtml = formatohtml 'isso define se a variavel que armazena o corpo do email se formatthe em html

            MailMsg.Body = corpodoemail ' ' Body of mail

            'se houver arquivos anexos na listview que represente a lista de anexos
            If Not IsNothing(listaanexos) Then

                Dim arquivoanexo As String
                For i = 0 To listaanexos.Items.Count - 1
                    arquivoanexo = listaanexos.Items(i).Text
                    ' List entries whose file does not exist are skipped without notice.
                    If ArquivoExiste(arquivoanexo) Then
                        Dim data As New Mail.Attachment(arquivoanexo) 'here we specify file path which we want to send  
                        MailMsg.Attachments.Add(data)
                    End If
                Next

            End If

            'envia o email com imagem inserida no corpo abracando a imagem gerada para o qr code como imagem 
            'neste caso a variavel imagemnocorpo indica o arquivo da imagem a ser inserida
            If Not IsNothing(imagemnocorpo) AndAlso imagemnocorpo.Trim <> "" AndAlso imagemnocorpo <> "False" Then

                ' HTML is forced on once an image is present, so a plain-text body is rendered as
                ' HTML with the image markup appended after it.
                MailMsg.IsBodyHtml = True
                MailMsg.Body = MailMsg.Body + "<html><body><img src=cid:@@IMAGE@@/><br></body></html>"
                ' The content id is the file name without dots, for example "qrcode.png" becomes
                ' "qrcodepng", and the img tag then points to cid:qrcodepng.
                Dim imageId As String = System.IO.Path.GetFileName(imagemnocorpo).Replace(".", "")
                Dim path As String = imagemnocorpo

                Dim attachment As Attachment = New Attachment(path)
                attachment.ContentDisposition.Inline = True
                attachment.ContentDisposition.DispositionType = "inline"
                attachment.ContentId = imageId
                ' The media type is always image/png, whatever the file's real type.
                attachment.ContentType.MediaType = "image/png"
                attachment.ContentType.Name = System.IO.Path.GetFileName(imagemnocorpo)
                MailMsg.Body = MailMsg.Body.Replace("@@IMAGE@@", imageId)
                MailMsg.Attachments.Add(attachment)
            End If

            SmtpMail.Send(MailMsg)

            Dim textocopiar As String = destinatario + vbCr + " (Destinatário)" + vbCr + "E-mail Enviado com Sucesso!"
            Try
                Clipboard.SetText(textocopiar)
            Catch
            End Try

            FrmTelaPrincipal.StatusServidor.Text = "E-mail Enviado com Sucesso! Destinatário: " & destinatario

            If exibemsgbox Then
                MsgBox(textocopiar, vbInformation, nomeaplicativo)
            End If

            Return True
        Catch ex As Exception

            If exibemsgbox Then

                Dim opcao = MsgBox("Não foi possível enviar e-mail!" + vbCr + "Verifique os seguintes itens:" + vbCr + "1- Se está conectado a internet." + vbCr + "2 - A Senha do Usuário ou demais dados estão corretos:" + vbCr + "Servidor: " & servidor + vbCr + "Usuário : " & usuario + vbCr + "Porta : " + porta + vbCr + "Deseja Tentar Novamente?" + vbCr + "(" + Mid(ex.ToString, 1, 60) + ")", vbQuestion & vbYesNo, nomeaplicativo)

                If opcao = vbYes Then
                    ' Jumping back re-enters the Try and builds a fresh client and message, so
                    ' each answer of Yes retries the whole send.
                    GoTo Label2
                Else
                    MsgBox(ex.ToString)
                End If
            Else

                FrmTelaPrincipal.StatusServidor.Text = "Erro ao Enviar Email. Destinatário: " & destinatario
            End If


            ' The error text goes to the clipboard whether or not a message box was shown.
            Clipboard.SetText(Err.Description)
            Return False

        Finally
            If MailMsg IsNot Nothing Then MailMsg.Dispose()
            If SmtpMail IsNot Nothing Then SmtpMail.Dispose()
        End Try
    End Function

    Public Function EnviarEmailSMTPNAORESPONDA(ByVal assunto As String, corpodoemail As String, ByVal destinatario As String, ByVal formatohtml As Boolean, ByVal exibemsgbox As Boolean, emailorigem As String) As Boolean

        Dim servidor As String = "smtp.servidor-avisos.example"
        Dim usuario As String = "naoresponda@servidor-avisos.example"
        ' The port still comes from option 10, so it is shared with the configured server.
        Dim porta As String = Configuracoes.Retorna_opcaotexto_padrao("10", App_Path())
        Dim senha As String = "SMTP_PASSWORD_PLACEHOLDER"
        Dim enviacopiaemail As Boolean = False

        If senha = "" Then
            'entrar no sistema
            Return False
        End If

        'porta padrão do google = 587
        If porta.Trim() = "" Then porta = "587"

        Try
            Dim SmtpMail As New SmtpClient()
            Dim MailMsg As New MailMessage()

            SmtpMail.Credentials = New NetworkCredential(usuario, senha)

            SmtpMail.Port = porta ' Port number for SMTP
            SmtpMail.Host = servidor
            MailMsg = New MailMessage()
            'se for diferente de vazio
            If emailorigem = "" Then
                ' With no origin address given, the no-reply account is the sender.
                MailMsg.From = New MailAddress(usuario) ' From address for mail
            Else
                MailMsg.From = New MailAddress(emailorigem) ' From address for mail
            End If
            'se pede pra enviar copia para o email administrador

            If enviacopiaemail Then MailMsg.CC.Add(usuario)
            ' Sending mail to admin

            MailMsg.To.Add(destinatario)

            MailMsg.Subject = assunto ' Subject of mail

            MailMsg.IsBodyHtml = formatohtml 'isso define se a variavel que armazena o corpo do email se formatthe em html

            MailMsg.Body = corpodoemail ' ' Body of mail

            SmtpMail.Send(MailMsg)

            FrmTelaPrincipal.StatusServidor.Text = "Mensagem Enviada ao Servidor Nuvem Norte com Sucesso!"

            Return True
        Catch ex As Exception

            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Enviar Mensagem ao Servidor Nuvem Norte... " & ex.ToString

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Sends the punch receipt for record nsr to the employee's e-mail and reports the outcome in
    ''' the status bar.
    ''' </summary>
    Public Function Enviaremailconfimacaodeponto(nsr As Integer, codigofuncionario As String, reenvio As Boolean) As Boolean

        Dim empresaponto As New zalratec.Dadosempresas
        Dim listafuncionario As New List(Of String)

        listafuncionario = classebuscafuncionarios.Retornadadosfuncionarios(codigofuncionario, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, False, False)

        If listafuncionario.Count < 6 Then
            'não achou o funcionario
            FrmTelaPrincipal.StatusServidor.Text = "Não foi possível carregar dados do Funcionário Código " & codigofuncionario & " . Erro enviando email de confirmação de ponto."

            Return False
        End If

        'verifica se existe o endereço de e-mail do funcionário
        Dim EmailFuncionario = listafuncionario(36)

        ' The address at index 35 is used only when the one at index 36 is empty.
        If EmailFuncionario = "" Then EmailFuncionario = listafuncionario(35)

        If EmailFuncionario = "" Then
            FrmTelaPrincipal.StatusServidor.Text = "Endereço de E-mail NÃO CADASTRADO para o Funcionário Código " & codigofuncionario & " . Erro enviando email de confirmação de ponto."
            Return False
        End If

        Dim nomefuncionario As String = listafuncionario(3)


        ' Only the first 18 characters of the name are kept, so a 30-character name is cut to 18.
        Dim assunto As String = "(" & Mid(nomefuncionario, 1, 18) & ") - PONTO REGISTRADO"

        'gera o corpo para uso no email ou tambem no whatsapp web, é selecionar o conteudo da label e copiar com o botão direito
        Dim corpoemail As String = FuncoesGerais.RetornaCorpoComprovante(nsr, True)

        ' A resend appends the current date and time so it can be told apart from the first
        ' receipt.
        If reenvio Then corpoemail = corpoemail & vbNewLine + "CONFIRMAÇÃO REENVIADA EM: " & Date.Now

        ' The Boolean False is passed as the image argument and arrives as the string "False",
        ' which EnviarEmailSMTP reads as no inline image. Message boxes are off, so a failure
        ' shows only in the status bar.
        If EnviarEmailSMTP(assunto, corpoemail, EmailFuncionario, False, False, False) Then
            FrmTelaPrincipal.StatusServidor.Text = "E-mail de Confirmação enviado com sucesso! (" & EmailFuncionario & ")"

            Return True
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao enviar e-mail de Confirmação de Ponto! (" & EmailFuncionario & ")"
            Return False
        End If

    End Function

End Module
