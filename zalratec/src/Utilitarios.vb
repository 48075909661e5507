Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports zalratec.Criptografia
Imports System.Data.SqlClient
Imports zalratec.Dadosclientes
Imports zalratec.Dadosempresas
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports System.Net
Imports MySqlConnector
Imports System.Runtime.InteropServices

Public Class Utilitarios
    Public Configuracoes2 As New Dadosconfiguracoes
    Public Function EnviarEmailSMTP(assunto As String, corpodoemail As String, destinatario As String, formatohtml As Boolean, imagemnocorpo As String, caminhoarquivo As String,
Enviarcopia As Boolean, Optional listaanexos As List(Of String) = Nothing) As String
        Dim servidorsmtp As String
        servidorsmtp = INI.retornaopcaotextopadrao("08", caminhoarquivo)
        Dim enderecosmsolicitante = INI.retornaopcaotextopadrao("09", caminhoarquivo)
        Dim portassmtp = INI.retornaopcaotextopadrao("10", caminhoarquivo)
        Dim senhaemail = INI.retornaopcaotextopadrao("11", caminhoarquivo)

        If senhaemail = "" Then
            Return "ERRO: Campo Senha Vazia!"
        Else
            senhaemail = Crypto.Decrypt(senhaemail, "CHAVE_CRIPTOGRAFIA")
        End If

        If portassmtp.Trim = "" Then
            portassmtp = "587"
        End If

        If enderecosmsolicitante = "" Then
            Return "ERRO: Campo Usuário Vazio!"
        End If

        Dim SmtpClient As New SmtpClient
        Dim mail As New MailMessage
        Try

            SmtpClient.Credentials = New System.Net.NetworkCredential(enderecosmsolicitante, senhaemail)
            SmtpClient.Port = CInt(portassmtp)
            SmtpClient.Host = servidorsmtp
            mail = New MailMessage()
            If INI.retornaopcaopadrao("109", caminhoarquivo) = True Then
                Dim enderecososporteparaenviar As String = INI.retornaopcaotextopadrao("102", caminhoarquivo)
                If enderecososporteparaenviar <> "" Then
                    mail.From = New MailAddress(enderecososporteparaenviar)
                    If Enviarcopia Then mail.CC.Add(enderecososporteparaenviar)
                Else
                    mail.From = New MailAddress(enderecosmsolicitante)
                    If Enviarcopia Then mail.CC.Add(enderecosmsolicitante)
                End If

            Else
                mail.From = New MailAddress(enderecosmsolicitante)
                If Enviarcopia Then mail.CC.Add(enderecosmsolicitante)
            End If

            mail.To.Add(destinatario)
            mail.Subject = assunto
            mail.IsBodyHtml = formatohtml
            mail.Body = corpodoemail
            Dim Anexo As String
            Dim x As Integer
            If Not IsNothing(listaanexos) Then
                For x = 0 To listaanexos.Count - 1
                    Anexo = listaanexos(x)
                    If IO.File.Exists(Anexo) Then
                        Dim attachment As System.Net.Mail.Attachment
                        attachment = New System.Net.Mail.Attachment(Anexo)
                        mail.Attachments.Add(attachment)

                    End If

                Next
            End If

            If imagemnocorpo.Trim <> "" Then
                If IsNothing(imagemnocorpo) = False And imagemnocorpo <> "False" Then
                    mail.IsBodyHtml = True ' > para envio com imagens
                    mail.Body = mail.Body + "<html><body><img src=cid:@@IMAGE@@/><br></body></html>"
                    Dim imageName As String = System.IO.Path.GetFileName(imagemnocorpo).Replace(".", "") ' remove ponto para ficar igual ao do HTML body
                    Dim assemblyImageFullPath As String = imagemnocorpo
                    'imagens logomarca
                    Dim embeddedImage As New Mail.Attachment(assemblyImageFullPath)
                    embeddedImage.ContentDisposition.Inline = True
                    embeddedImage.ContentDisposition.DispositionType = "inline"
                    embeddedImage.ContentId = imageName
                    embeddedImage.ContentType.MediaType = "image/png"
                    embeddedImage.ContentType.Name = System.IO.Path.GetFileName(imagemnocorpo)
                    mail.Body = mail.Body.Replace("@@IMAGE@@", imageName)
                    mail.Attachments.Add(embeddedImage)
                End If
            End If

            SmtpClient.Send(mail)
            Dim mensagemaretornar As String = destinatario + vbCr + " (Destinatário)" + vbCr + "E-mail Enviado com Sucesso!"
            Return "1" + "   | E-mail Enviado com Sucesso! Destinatário: " + destinatario
        Catch ex As Exception

            Return "0" + "    | ERRO: Erro ao Enviar Email! Destinatário: " + destinatario + vbCr + "  Descrição: " + Mid(Err.Description, 1, 100)

        Finally
            mail.Dispose()
            SmtpClient.Dispose()
        End Try


    End Function
    Public Function EnviarEmailSMTPNAORESPONDA(assunto As String, corpodoemail As String, destinatario As String, formatohtml As Boolean) As String
        Dim retorno As String
        Dim porta As String = ""
        Dim servidorsmtp As String
        Dim enderecosmsolicitante As String
        servidorsmtp = "smtp.fornecedor.example"
        enderecosmsolicitante = "sac@fornecedor.example"
        Dim senha As String = Crypto.Decrypt("SENHA_SMTP_CRIPTOGRAFADA", "CHAVE_PADRAO")
        Dim senhaemail As String = senha
        Dim Enviarcopia = False
        If senhaemail = "" Then
            Return False
        Else
            If porta.Trim = "" Then porta = "587"

            Try
                Dim SmtpClient As New SmtpClient
                Dim mail As New MailMessage

                SmtpClient.Credentials = New System.Net.NetworkCredential(enderecosmsolicitante, senhaemail)
                SmtpClient.Port = CInt(porta)
                SmtpClient.Host = servidorsmtp
                mail = New MailMessage()
                mail.From = New MailAddress(enderecosmsolicitante)
                If Enviarcopia Then mail.CC.Add(enderecosmsolicitante)
                mail.To.Add(destinatario)
                mail.Subject = assunto
                mail.IsBodyHtml = formatohtml
                mail.Body = corpodoemail

                SmtpClient.Send(mail)
                Return "1    - Mensagem Enviada Sucesso!"
            Catch ex As Exception
                Return "0" + "    | ERRO: " + CStr(Err.Number) + " - " + Err.Description
            End Try
        End If
    End Function


    Function retornaestadopelasigla(sigla As String) As String
        Dim retorno As String
        Dim strsigla As String = sigla
        Select Case strsigla
            Case "MA"
                retorno = "MA - Maranhão"
            Case "GO"
                retorno = "GO - Goiás"
            Case "PE"
                retorno = "PE - Pernambuco"
            Case "ES"
                retorno = "ES - Espírito Santo"
            Case "DF"
                retorno = "DF - Distrito Federal"
            Case "AC"
                retorno = "AC - Acre"
            Case "BA"
                retorno = "BA - Bahia"
            Case "CE"
                retorno = "CE - Ceará"
            Case "PI"
                retorno = "PI - Piauí"
            Case "TO"
                retorno = "TO - Tocantins"
            Case "RO"
                retorno = "RO - Rondônia"
            Case "RR"
                retorno = "RR - Roraima"
            Case "AP"
                retorno = "AP - Amapá"
            Case "MS"
                retorno = "MS - Mato Grosso do Sul"
            Case "MT"
                retorno = "MT - Mato Grosso"
            Case "SC"
                retorno = "SC - Santa Catarina"
            Case "SE"
                retorno = "SE - Sergipe"
            Case "RN"
                retorno = "RN - Rio Grande do Norte"
            Case "RS"
                retorno = "RS - Rio Grande do Sul"
            Case "PR"
                retorno = "PR - Paraná"
            Case "MG"
                retorno = "MG - Minas Gerais"
            Case "PA"
                retorno = "PA - Pará"
            Case "RJ"
                retorno = "RJ - Rio de Janeiro"
            Case "AL"
                retorno = "AL - Alagoas"
            Case "PB"
                retorno = "PB - Paraíba"
            Case "SP"
                retorno = "SP - São Paulo"
            Case "AM"
                retorno = "AM - Amazonas"
            Case Else
                retorno = sigla
        End Select

        Return retorno

    End Function
    Public Function GetIpRemoto() As String

        Try
            'Get IP
            Dim reqIP As System.Net.WebRequest = System.Net.WebRequest.Create("http://www.fornecedor.example/servicos/meuip.aspx")
            reqIP.Proxy = Nothing
            Dim respIP As System.Net.HttpWebResponse = reqIP.GetResponse
            Dim streamIP As System.IO.Stream = respIP.GetResponseStream
            Dim reader As New StreamReader(streamIP)
            Dim textoip As String = reader.ReadToEnd
            reader.Close()
            streamIP.Close()
            respIP.Close()

            Dim comeco As String = "Meu ip é"
            Dim comecoRem As Integer = textoip.IndexOf(comeco) + comeco.Length + 1
            comeco = String.Empty
            Do While (textoip(comecoRem).ToString <> "<")
                comeco &= textoip(comecoRem)
                comecoRem = comecoRem + 1
            Loop
            Return comeco.Trim
        Catch ex As Exception
            Return "127.0.0.1"
        End Try
    End Function
    Public Function RetornanomeeiplocaldoPC() As List(Of String)
        Dim computerName As String
        computerName = System.Net.Dns.GetHostName()
        Dim litaretorno As New List(Of String)
        Dim IPAddress As String = System.Net.Dns.GetHostEntry(computerName).AddressList(0).ToString()
        Console.WriteLine("Computer Name: " & computerName & " IP Address: " & IPAddress)
        litaretorno.Add(computerName)
        litaretorno.Add(IPAddress)
        Return litaretorno
    End Function

    Public Function Executacomandonoservidor(strConexao As String, comando As String) As Boolean
        Dim mensagemretorno As String = ""
        ' Conectar e executar comandos
        Dim ConnStr As String = strConexao  ' Modifique conforme necessário
        Dim conn As New MySqlConnection(ConnStr)

        Console.WriteLine("Connecting to MySQL...")

        Try

            If comando <> "" And comando <> "vbCrLf" Then
                conn.Open()
                Console.WriteLine("Comando:" + comando)
                Dim cmd As New MySqlCommand(comando, conn)

                ' Executa o comando
                cmd.ExecuteNonQuery()



                ' Fecha a conexão
                conn.Close()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

            mensagemretorno = Err.Description
            Return False

        End Try
    End Function
    Public Function CriarUsuariosIniciaisMySql(conexaoSQLServer As String, tipobase As String, nomeusuario As String, razaosocial As String, cnpjempresa As String) As Boolean
        Try
            Dim sr As StreamReader = Nothing
            Dim sqlstrcomandos As StringBuilder = New StringBuilder
            Dim DADOS As New Dadosclientes
            Dim conexao As New MySqlConnection(conexaoSQLServer)
            Dim comando As String = "INSERT INTO usuarios(codigo, datacadastro, nome, cpf, codexterno, nascimento, ativo, expiracao, pass) VALUES ('1','" + Format(Now, "dd/MM/yyyy") + "',@nome,'000.000.000-00 ','1',' ','-1',' ','SENHA_INICIAL_CRIPTOGRAFADA')"
            Dim resposta As String
            Dim falhou As Boolean = False
            sqlstrcomandos.Append(vbCrLf + comando)
            Dim cmd As MySqlCommand = New MySqlCommand(sqlstrcomandos.ToString)
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlstrcomandos.ToString
            cmd.Connection = conexao
            cmd.Parameters.AddWithValue("@nome", nomeusuario + " (Senha Inicial: 123)")
            Try
                If conexao.State = ConnectionState.Closed Then
                    conexao.Open()
                End If
                cmd.ExecuteNonQuery()
                If conexao.State = ConnectionState.Open Then
                    conexao.Close()
                End If

            Catch ex As Exception
                falhou = True
            End Try

            sqlstrcomandos.Clear()
            cmd.Parameters.Clear()
            comando = "INSERT INTO usuarios(codigo, datacadastro, nome, cpf, codexterno, nascimento, ativo, expiracao, pass) VALUES ('2','" + Format(Now, "dd/MM/yyyy") + "','Suporte Técnico','000.000.000-00 ','1',' ','-1',' ','" + Crypto.Encrypt("SENHA_SUPORTE", "CHAVE_PADRAO") + "')"
            sqlstrcomandos.Append(comando)
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlstrcomandos.ToString
            cmd.Connection = conexao
            Try
                If conexao.State = ConnectionState.Closed Then
                    conexao.Open()
                End If
                cmd.ExecuteNonQuery()
                If conexao.State = ConnectionState.Open Then
                    conexao.Close()
                End If

            Catch ex As Exception
                falhou = True
            End Try
            Dim EMPRESAS As New Dadosempresas
            Dim obje As New Dadosempresas.empresasObj
            obje.codigo = "1"
            obje.razaosocial = razaosocial
            obje.fantasia = razaosocial
            obje.cnpj = cnpjempresa
            obje.datacadastro = Format(Now, "dd/MM/yyyy")


            resposta = EMPRESAS.Gravarempresas(obje, tipobase, conexaoSQLServer)
            If resposta <> "1" Then falhou = True

            sqlstrcomandos.Clear()
            comando = "INSERT INTO `acessos` (`codigo`, `codigousuario`, `permite`) VALUES (1, '1', 1), (1, '2', 1),(2, '1', 1),(2, '2', 1),(3, '1', 1), (3, '2', 1), (4, '1', 1), (4, '2', 1), (5, '1', 1), (5, '2', 1), (6, '1', 1), (6, '2', 1),(7, '1', 1),(7, '2', 1),(8, '1', 1), (8, '2', 1), (9, '1', 1), (9, '2', 1), (10, '1', 1), (10, '2', 1),(11, '1', 1)," & vbCrLf &
"(11, '2', 1),(12, '1', 1),(12, '2', 1),(13, '1', 1),(13, '2', 1),(14, '1', 1),(14, '2', 1),(15, '1', 1),(15, '2', 1),(16, '1', 1),(16, '2', 1),(17, '1', 1),(17, '2', 1),(18, '1', 1),(18, '2', 1),(19, '1', 1),(19, '2', 1),(20, '1', 1),(20, '2', 1),(21, '1', 1),(21, '2', 1),(22, '1', 1),(22, '2', 1),(23, '1', 1),(23, '2', 1),(24, '1', 1),(24, '2', 1),(25, '1', 1),(25, '2', 1),(26, '1', 1),(26, '2', 1),(27, '1', 1),(27, '2', 1),(28, '1', 1),(28, '2', 1),(29, '1', 1),(29, '2', 1),(30, '1', 1),(30, '2', 1),(31, '1', 1),(31, '2', 1),(32, '1', 1)," & vbCrLf &
"(32, '2', 1),(33, '1', 1),(33, '2', 1),(34, '1', 1),(34, '2', 1),(35, '1', 1),(35, '2', 1),(36, '1', 1),(36, '2', 1),(37, '1', 1),(37, '2', 1),(38, '1', 1),(38, '2', 1),(39, '1', 1),(39, '2', 1),(40, '1', 1),(40, '2', 1),(41, '1', 1),(41, '2', 1),(42, '1', 1),(42, '2', 1),(43, '1', 1),(43, '2', 1),(44, '1', 1),(44, '2', 1),(45, '1', 1),(45, '2', 1),(46, '1', 1),(46, '2', 1),(47, '1', 1),(47, '2', 1),(48, '1', 1),(48, '2', 1),(49, '1', 1),(49, '2', 1),(50, '1', 1),(50, '2', 1),(51, '1', 1),(51, '2', 1),(52, '1', 1),(52, '2', 1),(53, '1', 1),(53, '2', 1),(54, '1', 1),(54, '2', 1),(55, '1', 1),(55, '2', 1),(56, '1', 1),(56, '2', 1),(57, '1', 1),(57, '2', 1),(58, '1', 1),(58, '2', 1),(59, '1', 1),(59, '2', 1),(60, '1', 1),(60, '2', 1),(61, '1', 1),(61, '2', 1),(62, '1', 1),(62, '2', 1),(63, '1', 1),(63, '2', 1),(64, '1', 1),(64, '2', 1),(65, '1', 1),(65, '2', 1),(66, '1', 1),(66, '2', 1),(67, '1', 1),(67, '2', 1),(68, '1', 1),(68, '2', 1),(69, '1', 1)," & vbCrLf &
"(69, '2', 1),(70, '1', 1),(70, '2', 1),(71, '1', 1),(71, '2', 1),(72, '1', 1),(72, '2', 1),(73, '1', 1),(73, '2', 1),(74, '1', 1),(74, '2', 1),(75, '1', 1),(75, '2', 1),(76, '1', 1),(76, '2', 1),(77, '1', 1),(77, '2', 1),(78, '1', 1),(78, '2', 1),(79, '1', 1),(79, '2', 1),(80, '1', 1),(80, '2', 1),(81, '1', 1),(81, '2', 1),(82, '1', 1),(82, '2', 1),(83, '1', 1),(83, '2', 1),(84, '1', 1),(84, '2', 1),(85, '1', 1),(85, '2', 1),(86, '1', 1),(86, '2', 1),(87, '1', 1),(87, '2', 1),(88, '1', 1),(88, '2', 1),(89, '1', 1),(89, '2', 1),(90, '1', 1),(90, '2', 1),(91, '1', 1),(91, '2', 1),(92, '1', 1),(92, '2', 1),(93, '1', 1),(93, '2', 1),(94, '1', 1),(94, '2', 1),(95, '1', 1),(95, '2', 1),(96, '1', 1),(96, '2', 1),(97, '1', 1),(97, '2', 1),(98, '1', 1),(98, '2', 1),(99, '1', 1),(99, '2', 1),(100, '1', 1),(100, '2', 1),(101, '1', 1),(101, '2', 1),(102, '1', 1),(102, '2', 1),(103, '1', 1),(103, '2', 1),(104, '1', 1),(104, '2', 1),(105, '1', 1),(105, '2', 1),(106, '1', 1),(106, '2', 1),(107, '1', 1),(107, '2', 1),(108, '1', 1),(108, '2', 1),(109, '1', 1),(109, '2', 1),(110, '1', 1),(110, '2', 1),(111, '1', 1),(111, '2', 1),(112, '1', 1),(112, '2', 1),(113, '1', 1),(113, '2', 1),(114, '1', 1),(114, '2', 1),(115, '1', 1),(115, '2', 1)," & vbCrLf &
"(116, '1', 1),(116, '2', 1),(117, '1', 1),(117, '2', 1),(118, '1', 1),(118, '2', 1),(119, '1', 1),(119, '2', 1),(120, '1', 1),(120, '2', 1),(121, '1', 1),(121, '2', 1),(122, '1', 1),(122, '2', 1),(123, '1', 1),(123, '2', 1),(124, '1', 1),(124, '2', 1),(125, '1', 1),(125, '2', 1),(126, '1', 1),(126, '2', 1),(127, '1', 1),(127, '2', 1),(128, '1', 1),(128, '2', 1),(129, '1', 1),(129, '2', 1),(130, '1', 1),(130, '2', 1),(131, '1', 1),(131, '2', 1),(132, '1', 1),(132, '2', 1),(133, '1', 1),(133, '2', 1),(134, '1', 1),(134, '2', 1),(135, '1', 1),(135, '2', 1),(136, '1', 1),(136, '2', 1),(137, '1', 1),(137, '2', 1),(138, '1', 1),(138, '2', 1),(139, '1', 1),(139, '2', 1),(140, '1', 1),(140, '2', 1),(141, '1', 1),(141, '2', 1),(142, '1', 1),(142, '2', 1),(143, '1', 1),(143, '2', 1),(144, '1', 1),(144, '2', 1),(145, '1', 1),(145, '2', 1),(146, '1', 1),(146, '2', 1),(147, '1', 1),(147, '2', 1),(148, '1', 1),(148, '2', 1),(149, '1', 1),(149, '2', 1),(150, '1', 1),(150, '2', 1),(151, '1', 1),(151, '2', 1),(152, '1', 1),(152, '2', 1),(153, '1', 1),(153, '2', 1),(154, '1', 1),(154, '2', 1),(155, '1', 1),(155, '2', 1),(156, '1', 1),(156, '2', 1),(157, '1', 1),(157, '2', 1),(158, '1', 1),(158, '2', 1),(159, '1', 1),(159, '2', 1),(160, '1', 1),(160, '2', 1),(161, '1', 1),(161, '2', 1),(162, '1', 1),(162, '2', 1),(163, '1', 1),(163, '2', 1),(164, '1', 1),(164, '2', 1),(165, '1', 1),(165, '2', 1),(166, '1', 1),(166, '2', 1),(167, '1', 1),(167, '2', 1),(168, '1', 1),(168, '2', 1),(169, '1', 1),(169, '2', 1),(170, '1', 1),(170, '2', 1),(171, '1', 1),(171, '2', 1),(172, '1', 1),(172, '2', 1),(173, '1', 1),(173, '2', 1),(174, '1', 1),(174, '2', 1),(175, '1', 1),(175, '2', 1),(176, '1', 1),(176, '2', 1),(177, '1', 1),(177, '2', 1),(178, '1', 1),(178, '2', 1),(179, '1', 1),(179, '2', 1),(180, '1', 1),(180, '2', 1),(181, '1', 1),(181, '2', 1),(182, '1', 1),(182, '2', 1),(183, '1', 1),(183, '2', 1),(184, '1', 1),(184, '2', 1),(185, '1', 1),(185, '2', 1),(186, '1', 1),(186, '2', 1),(187, '1', 1),(187, '2', 1),(188, '1', 1),(188, '2', 1),(189, '1', 1),(189, '2', 1),(190, '1', 1),(190, '2', 1),(191, '1', 1),(191, '2', 1),(192, '1', 1),(192, '2', 1),(193, '1', 1),(193, '2', 1),(194, '1', 1),(194, '2', 1),(195, '1', 1),(195, '2', 1),(196, '1', 1),(196, '2', 1),(197, '1', 1),(197, '2', 1),(198, '1', 1),(198, '2', 1),(199, '1', 1),(199, '2', 1),(200, '1', 1),(200, '2', 1);"
            sqlstrcomandos.Append(vbCrLf + comando)

            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlstrcomandos.ToString
            cmd.Connection = conexao
            Try
                If conexao.State = ConnectionState.Closed Then
                    conexao.Open()
                End If
                cmd.ExecuteNonQuery()
                If conexao.State = ConnectionState.Open Then
                    conexao.Close()
                End If

            Catch ex As Exception
                falhou = True
                If conexao.State = ConnectionState.Open Then
                    conexao.Close()
                End If
            End Try

            sqlstrcomandos.Clear()


            Return Not falhou
        Catch ex As Exception
            Dim erro As String = Err.Number & "- " & Err.Description
            Select Case Err.Number

                Case 5
                    Return True
                Case Else

            End Select
            Return False

        End Try
    End Function



    Public Function RetornaHoraServidor(UTC As String, ajuste As String, utilizaproxy As Boolean) As String
        Try
            Dim request1 As WebRequest = WebRequest.Create("https://www.fornecedor.example/servicos/horaservidor.aspx")
            If utilizaproxy = False Then
                request1.Proxy = Nothing
            End If
            If My.Computer.Network.IsAvailable = False Then
                Return Nothing
            End If
            Dim response1 As HttpWebResponse = request1.GetResponse

            Dim dataStream1 As Stream = response1.GetResponseStream
            Dim reader As New StreamReader(dataStream1)
            Dim responseFromServer As String = reader.ReadToEnd
            reader.Close()
            dataStream1.Close()
            response1.Close()
            Dim resultado As String = responseFromServer
            Dim comeco As String = "Hora Atual"
            Dim comecoRem As Integer = resultado.IndexOf(comeco) + comeco.Length + 1
            comeco = String.Empty
            Do While (resultado(comecoRem).ToString <> "<")
                comeco &= resultado(comecoRem)
                comecoRem = comecoRem + 1
            Loop
            Dim previsaopadrao2 As DateTime
            If IsDate(comeco.Trim) Then
                previsaopadrao2 = CDate(comeco.Trim)
            Else
                Return Nothing
            End If
            If (ajuste <> "") And (ajuste <> "0") Then
                previsaopadrao2 = previsaopadrao2.AddMinutes(Convert.ToDouble(ajuste))
            End If
            If UTC = "" Or UTC = "-3" Or Not IsNumeric(UTC) Then
                Return CStr(previsaopadrao2)
            End If
            previsaopadrao2 = previsaopadrao2.AddHours(3)
            previsaopadrao2 = previsaopadrao2.AddHours(Convert.ToDouble(UTC))
            Return CStr(previsaopadrao2)

        Catch
            Return Nothing
        End Try
    End Function
    Public Function RetornaStrConexaobasenova(cnpjnovo As String, tipobasedados As String, StrConexaoclientesuso As String) As String
        Dim dadosclientenovo As New List(Of String)
        Dim Clientesobj As New Clientesuso
        dadosclientenovo = Clientesobj.retornadadosclienteusoservidorVIACNPJ(cnpjnovo, StrConexaoclientesuso)
        If dadosclientenovo(0) = "INEXISTENTE" Then
            Return ""
        End If
        If dadosclientenovo(0) = "ERRO" Then
            Return "ERRO " + dadosclientenovo(1)
        End If
        Dim dadosconexao1 = dadosclientenovo(5)
        Dim dadosconexao2 = dadosclientenovo(4)
        Dim dadosconexao3 = dadosclientenovo(6)
        Dim dadosconexao4 = dadosclientenovo(7)
        If dadosconexao4.Trim <> "" Then
            dadosconexao4 = Crypto.Decrypt(dadosconexao4, "CHAVE_CRIPTOGRAFIA_AQUI")
        End If
        Dim tipobase = dadosclientenovo(13)
        Dim conexaoloja As String = ""
        If tipobase = "" Or Not IsNumeric(tipobase) Then
            tipobasedados = "2"
        Else
            tipobasedados = tipobase
        End If

        Select Case tipobasedados
            Case "0"
                conexaoloja = "Server=" + dadosconexao1 + ";Database=" + dadosconexao2 + ";User ID=" + dadosconexao3 + ";Password=" + dadosconexao4 + ";Trusted_Connection=False;Connect Timeout=" + Format(Convert.ToDouble(5), "0#")
            Case "1"
                conexaoloja = "Server=" + dadosconexao1 + ";Database=" + dadosconexao2 + ";User ID=" + dadosconexao3 + ";Password=" + dadosconexao4 + ";Trusted_Connection=False;Connect Timeout=" + Format(Convert.ToDouble(5), "0#")
            Case "2"
                conexaoloja = "server=" + dadosconexao1 + ";user id=" + dadosconexao3 + ";password=" + dadosconexao4 + ";database=" + dadosconexao2
        End Select
        Return conexaoloja

    End Function
    Public Function EnviarEmailSMTPNAORESPONDAcomorigem(assunto As String, corpodoemail As String, destinatario As String, formatohtml As Boolean, exibemsgbox As Boolean, emailorigem As String, enviacopia As Boolean) As Boolean

        Dim porta As String = "587"
        Dim servidorsmtp As String
        Dim enderecosmsolicitante As String
        servidorsmtp = "smtp.fornecedor.example"
        enderecosmsolicitante = "sac@fornecedor.example"
        Dim senha As String = Crypto.Decrypt("SENHA_SMTP_CRIPTOGRAFADA", "CHAVE_PADRAO")
        Dim senhaemail As String = senha

        If senhaemail = "" Then
            Return False
        Else

            Try
                Dim SmtpClient As New SmtpClient
                Dim mail As New MailMessage

                SmtpClient.Credentials = New System.Net.NetworkCredential(enderecosmsolicitante, senhaemail)
                SmtpClient.Port = CInt(porta)
                SmtpClient.Host = servidorsmtp
                mail = New MailMessage()
                mail.From = New MailAddress(enderecosmsolicitante)
                If enviacopia Then
                    mail.CC.Add(emailorigem)
                End If
                mail.To.Add(destinatario)
                mail.Subject = assunto
                mail.IsBodyHtml = formatohtml
                mail.Body = corpodoemail
                SmtpClient.Send(mail)
                Return True

            Catch ex As Exception
                Return False

            End Try
        End If

    End Function
    Public Function trataerrosdadosrep(codigoretorno As Integer) As String
        Dim resposta As String = 0
        Select Case codigoretorno
            Case 1
                resposta = "Número sequencial de registro (NSR) já tratado"

            Case 2
                resposta = "Data inválida"
            Case 3
                resposta = "Registro INCLUÍDO ou DESCONSIDERADO sem especificar motivo"
            Case 4
                resposta = "PIS não cadastrado"
            Case 5
                resposta = "Registro de período Pré-Assinalado já cadastrado"
            Case 6
                resposta = "Registro Original já Cadastrado"
            Case 7
                resposta = "Registro Incluído Manualmente já cadastrado"
            Case 8
                resposta = "Registro Desconsiderado já cadastrado"
            Case 9
                resposta = "Marcação com padrão inválido"
            Case 10
                resposta = "Fabricante do REP - TRILOBIT -"
            Case 11
                resposta = "Funcionário Incluído no REP"
            Case 12
                resposta = "Fim da Leitura do AFD Original "
            Case 13
                resposta = "Empregador Cadastrado no REP"
            Case 14
                resposta = "Funcionário Excluído no REP"
            Case 15
                resposta = "Funcionário Alterado no REP"
            Case 16
                resposta = "Opção de Gravação da MRP Desabilitada"
            Case 17
                resposta = "MATRÍCULA NÃO ENCONTRADA"
        End Select
        Return resposta

    End Function
    Public Function retornasiglaWS(estadoemissor As String) As String
        Dim retorno As String
        Dim estado As String = Mid(estadoemissor, 1, 2)
        Select Case estado
            Case "AC"
                retorno = "SVRS"
            Case "AL"
                retorno = "SVRS"
            Case "AM"
                retorno = "AM"
            Case "AP"
                retorno = "SVRS"
            Case "BA"
                retorno = "BA3"
            Case "CE"
                retorno = "SP3"
            Case "DF"
                retorno = "SVRS"
            Case "ES"
                retorno = "SVRS"
            Case "GO"
                retorno = "GO"
            Case "MA"
                retorno = "SVAN"
            Case "MG"
                retorno = "MG"
            Case "MS"
                retorno = "MS"
            Case "MT"
                retorno = "MT"
            Case "PA"
                retorno = "SVAN"
            Case "PB"
                retorno = "SVRS"
            Case "PE"
                retorno = "PE"
            Case "PI"
                retorno = "SVAN"
            Case "PR"
                retorno = "PR3"
            Case "RJ"
                retorno = "SVRS"
            Case "RN"
                retorno = "SVRS"
            Case "RO"
                retorno = "SVRS"
            Case "RR"
                retorno = "SVRS"
            Case "RS"
                retorno = "RS"
            Case "SC"
                retorno = "SVRS"
            Case "SE"
                retorno = "SVRS"
            Case "SP"
                retorno = "SP3"
            Case "TO"
                retorno = "SVRS"
            Case Else
                retorno = "SP3"
        End Select
        Return retorno
    End Function
    Public Function CarregaConfiguracoesCliente(cnpjcliente As String, StrConexaobaselocal As String) As MemoryStream
        Dim Clientesuso As New Clientesuso
        If cnpjcliente = "" Then
            Return Nothing
        End If
        Try
            Dim Retorna As Byte() = Clientesuso.Carregaarquivoconfiguracaoservidor(cnpjcliente, StrConexaobaselocal, "2")
            If Not IsNothing(Retorna) Then
                If Retorna.Length > 0 Then

                    Dim ms As New MemoryStream()
                    ms.Write(Retorna, 0, Retorna.Length)
                    Return ms

                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    Public Function RetornaArquivodeConfiguracoes(cnpjempresa As String, senhapadrao As String, StrConexaoclientesuso As String) As String
        ' Retorna o stream do arquivo de configurações do cliente no servidor.
        If senhapadrao <> "CHAVE_PADRAO" Then
            Return ""
        End If
        Dim Clientesobj As New Clientesuso
        Dim streamarquivodeconfiguracoes As New MemoryStream()
        Dim conversaoconteudo As String = ""

        Dim Strconexao As String = StrConexaoclientesuso
        streamarquivodeconfiguracoes = CarregaConfiguracoesCliente(cnpjempresa, Strconexao)
        Dim myStream As MemoryStream = streamarquivodeconfiguracoes
        If Not IsNothing(myStream) Then
            conversaoconteudo = System.Text.Encoding.ASCII.GetString(myStream.ToArray())

            Return conversaoconteudo
        Else
            Return "ERRO: Não foi Possível Ler Padrões de Configurações"
        End If

    End Function
    Public Sub preenchecomboippt(ByVal comboBox As DropDownList)
        comboBox.Items.Add("Terceiros")
        comboBox.Items.Add("Produção Própria")
        comboBox.Items.Add(String.Empty)

        comboBox.Text = "Terceiros"
    End Sub

    Public Sub preenchecombosituacaoIPI(ByVal comboBox As DropDownList)
        comboBox.Items.Add("0 - Entrada com Recuperação de Crédito")
        comboBox.Items.Add("1 - Entrada Tributável com Alíquota Zero")
        comboBox.Items.Add("2 - Entrada(Isenta)")
        comboBox.Items.Add("3 - Entrada(Não - Tributada)")
        comboBox.Items.Add("4 - Entrada(Imune)")
        comboBox.Items.Add("5 - Entrada com Suspensão")
        comboBox.Items.Add("49 - Outras(Entradas)")
        comboBox.Items.Add("50 - Saída(Tributada)")
        comboBox.Items.Add("51 - Saída Tributável com Alíquota Zero")
        comboBox.Items.Add("52 - Saída(Isenta)")
        comboBox.Items.Add("53 - Saída(Não - Tributada)")
        comboBox.Items.Add("54 - Saída(Imune)")
        comboBox.Items.Add("55 - Saída com Suspensão")
        comboBox.Items.Add("99 - Outras(Saídas)")
        comboBox.Items.Add(String.Empty)

        comboBox.Text = "99 - Outras(Saídas)"
    End Sub


    Public Sub preenchecombolocaltributacao(ByVal comboBox As DropDownList)
        comboBox.Items.Add("1-Tributação no Município")
        comboBox.Items.Add("2-Tributação fora Do Município")
        comboBox.Items.Add("3-Isenção")
        comboBox.Items.Add("4-Imune")
        comboBox.Items.Add("5-Exigibilidade suspensa por decisão judicial")
        comboBox.Items.Add("6-Exigibilidade suspensa por processo administrativo")
        comboBox.Items.Add(String.Empty)
        comboBox.Text = "1-Tributação no Município"
    End Sub
    Public Sub preenchecomboiat(ByVal comboBox As DropDownList)
        comboBox.Items.Add("Truncamento")
        comboBox.Items.Add("Arredondamento")
        comboBox.Items.Add(String.Empty)

        comboBox.Text = "Truncamento"
    End Sub
    Public Sub preenchecomboorigem(ByVal comboBox As DropDownList)
        comboBox.Items.Add("0 - Nacional, exceto As indicadas nos códigos 3, 4, 5 e 8")
        comboBox.Items.Add("1 - Estrangeira - Importação direta, exceto a indicada no código 6")
        comboBox.Items.Add("2 - Estrangeira - Adquirida no mercado interno, exceto a indicada no código 7")
        comboBox.Items.Add("3 - Nacional, mercadoria ou bem com Conteúdo de Importação superior a 40% e inferior ou igual a 70%")
        comboBox.Items.Add("4 - Nacional, cuja produção tenha sido feita em conformidade com os processos produtivos básicos de que tratam As legislações citadas nos Ajustes")
        comboBox.Items.Add("5 - Nacional, mercadoria ou bem com Conteúdo de Importação inferior ou igual a 40%")
        comboBox.Items.Add("6 - Estrangeira - Importação direta, sem similar nacional, constante em lista da CAMEX e gás natural")
        comboBox.Items.Add("7 - Estrangeira - Adquirida no mercado interno, sem similar nacional, constante em lista da CAMEX e gás natural")
        comboBox.Items.Add("8 - Nacional, mercadoria ou bem com Conteúdo de Importação superior a 70%")
        comboBox.Items.Add(String.Empty)

        comboBox.Text = "0 - Nacional, exceto As indicadas nos códigos 3, 4, 5 e 8"
    End Sub
    Public Sub preenchecombounidade(ByVal comboBox As DropDownList)
        comboBox.Items.Add("UN")
        comboBox.Items.Add("LT")
        comboBox.Items.Add("CX")
        comboBox.Items.Add("PC")
        comboBox.Items.Add("KG")
        comboBox.Items.Add("ML")
        comboBox.Items.Add("BD")
        comboBox.Items.Add("MIL")
        comboBox.Items.Add("TB")
        comboBox.Items.Add("FR")
        comboBox.Items.Add(String.Empty)

        comboBox.Text = "UN"
    End Sub
    Public Sub preenchecombotributacao(combobox As DropDownList, cnpjempresa As String)
        With combobox

            .Items.Add("00 - Tributada integralmente")
            .Items.Add("10 - Tributada e com cobrança Do ICMS por substituição tributária")
            .Items.Add("20 - Com redução de base de cálculo")
            .Items.Add("30 - Isenta ou não tributada e com cobrança Do ICMS por substituição tributária")
            .Items.Add("40 - Isenta")
            .Items.Add("41 - Não tributada")
            .Items.Add("50 - Suspensão")
            .Items.Add("51 - Diferimento")
            .Items.Add("60 - ICMS cobrado anteriormente por substituição tributária")
            .Items.Add("70 - Com redução de base de cálculo e cobrança Do ICMS por substituição tributária")
            .Items.Add("90 - Outros")
            .Items.Add("P10 - ICMSPart com CST= 10")
            .Items.Add("P90 - ICMSPart com CST=90")
            .Items.Add("S41(-ICMSST. Quando o CRT=1, informar o Código de Situação da Operação - Simples Nacional (CSOSN)")
            .Items.Add("101 - Tributada pelo Simples Nacional com permissão de crédito")
            .Items.Add("102 - Tributada pelo Simples Nacional sem permissão de crédito")
            .Items.Add("103 - Isenção Do ICMS no Simples Nacional para faixa de receita bruta")
            .Items.Add("201 - Tributada pelo Simples Nacional com permissão de crédito e com cobrança Do ICMS por substituição tributária")
            .Items.Add("202 - Tributada pelo Simples Nacional sem permissão de crédito e com cobrança Do ICMS por substituição tributária")
            .Items.Add("203 - Isenção Do ICMS no Simples Nacional para faixa de receita bruta e com cobrança Do ICMS por substituição tributária")
            .Items.Add("300 - Imune")
            .Items.Add("400 - Não tributada pelo Simples Nacional")
            .Items.Add("500 - ICMS cobrado anteriormente por substituição tributária (substituído) ou por antecipação")
            .Items.Add("900 - Outros")
        End With

        combobox.Items.Add(String.Empty)
        Dim textopadrao As String = INI.retornaopcaotextopadrao("88", cnpjempresa)

        If textopadrao.Trim = "" Then
            textopadrao = "101 - Tributada pelo Simples Nacional com permissão de crédito"
        End If

        combobox.Text = textopadrao

    End Sub
    Public Function Retornanomeserviconalista(codigoservico As String, listadadosservicos As List(Of String)) As String
        Dim listaretorno As New List(Of String)
        If codigoservico = "" Then
            Return ""
        End If
        For i = 0 To listadadosservicos.Count - 1 Step 21
            If listadadosservicos(i) = codigoservico Then
                Return listadadosservicos(i + 2)
            End If
            i = i + 1
        Next
        Return "SERVIÇO NÃO ENCONTRADO CÓD: " + codigoservico
    End Function

    Public Function RetornanomeserviconalistaComNomeeCodigo(codigoservico As String, listadadosservicos As List(Of String)) As String
        Dim listaretorno As New List(Of String)
        If codigoservico = "" Then
            Return ""
        End If
        For i = 0 To listadadosservicos.Count - 1

            If listadadosservicos(i) = codigoservico Then
                Return listadadosservicos(i + 1)
            End If
            i = i + 1

        Next
        Return "SERVIÇO NÃO ENCONTRADO CÓD: " + codigoservico
    End Function

    Public Function Retornadadosempresanalista(codigoempresa As String, listadadosempresas As List(Of String)) As List(Of String)

        Dim listaretorno As New List(Of String)
        If codigoempresa = "" Then
            Return listaretorno
        End If
        For i = 0 To listadadosempresas.Count - 1 Step 74
            If listadadosempresas(i) = codigoempresa Then
                For index2 = 0 To 74 'QTD DE CAMPOS
                    listaretorno.Add(listadadosempresas(i + index2))
                Next

                Return listaretorno
            End If
            i = i + 1
        Next
        Return listaretorno
    End Function


    ''' <summary>
    ''' BUSCA ELEMENTOS NA LISTA DA EMPRESA E MONTA O CABEÇALHO
    ''' </summary>
    ''' <param name="codigoempresa"></param>
    ''' <returns></returns>
    Public Function Retornacabecalhoempresanalistaempresas(codigoempresa As String, listadadosempresas As List(Of String), incluitelefone As Boolean) As String


        If IsNumeric(codigoempresa) Then
            codigoempresa = Int(codigoempresa)
        End If
        Dim listaretorno As New List(Of String)
        listaretorno = Retornadadosempresanalista(codigoempresa, listadadosempresas)
        If listaretorno.Count = 0 Then
            If codigoempresa = "" Then
                Return "EMPRESA NÃO SELECIONADA PARA ESTE FUNCIONÁRIO <br>"
            Else
                If codigoempresa <> "" Then
                    Return "CADASTRO DE EMPRESA NÃO ENCONTRADO - CÓDIGO: " + codigoempresa + "<br>"
                End If
            End If

        End If
        Dim cepempresadonovo = listaretorno(11).Replace(".", " ").Replace("-", " ")
        Dim estadoempresadonovo As String = listaretorno(12)
        Dim cabecalho = ""

        Dim enderecoexibido As String = ""
        Dim logradouro = listaretorno(13)
        Dim bairro = listaretorno(14)
        Dim localidade = listaretorno(15)
        Dim uf = listaretorno(16)
        Dim numeroendereco As String = listaretorno(17)
        Dim telefoneempresaexibido = listaretorno(30)
        Dim cpfcpnjemrpesaexibido = listaretorno(8)
        Dim nomeempresaexibido As String = listaretorno(1)
        Dim razaococial = listaretorno(5)
        Dim tipomatrizes = listaretorno(4)

        enderecoexibido = logradouro + " " + bairro + " (" + localidade + ")" + "<br> "
        enderecoexibido += "  " + uf + " - "
        enderecoexibido += numeroendereco + " " + Mid(estadoempresadonovo, 1, 2) + "<br>"
        If Replace(enderecoexibido, ",", "").Trim <> "" Then
            enderecoexibido += " CEP:" + cepempresadonovo
        Else
            enderecoexibido = ""
        End If

        'CABEÇALHO DA EMPRESA
        If incluitelefone Then
            If telefoneempresaexibido.Trim <> "" Then
                enderecoexibido += " TEL.: " + telefoneempresaexibido
            End If
        End If


        Dim tipomatriz As Boolean
        If nomeempresaexibido.Length > 70 Then
            Dim posicaodejuntura As Integer = InStr(65, nomeempresaexibido, " ")
            If posicaodejuntura > 0 Then

                nomeempresaexibido = Mid(nomeempresaexibido, 1, posicaodejuntura) + Mid(nomeempresaexibido, posicaodejuntura + 1, Len(nomeempresaexibido))
            Else
                nomeempresaexibido = Mid(nomeempresaexibido, 1, 70) + Mid(nomeempresaexibido, 71, Len(nomeempresaexibido))
            End If
        End If
        If razaococial.Length > 80 Then
            Dim posicaodejuntura As Integer = InStr(65, razaococial, " ")
            If posicaodejuntura > 0 Then

                razaococial = Mid(razaococial, 1, posicaodejuntura) + Mid(razaococial, posicaodejuntura + 1, Len(razaococial))
            Else
                razaococial = Mid(razaococial, 1, 80) + Mid(razaococial, 81, Len(razaococial))
            End If
        End If
        If tipomatrizes = "True" Or tipomatrizes = "1" Or tipomatrizes = "-1" Then
            tipomatriz = True
        Else
            tipomatriz = False
        End If

        cabecalho = nomeempresaexibido + "<br>" + razaococial + "<br>"
        If tipomatriz Then
            cabecalho += "CNPJ: " + cpfcpnjemrpesaexibido + "<br>"
        Else
            cabecalho += "<br>CPF: " + cpfcpnjemrpesaexibido + "<br>"
        End If
        cabecalho = "<font face=" + """" + "Arial" + """" + "><font size=" + """" + "1" + """" + " " + "color=" + """" + "gray" + """" + ">" + cabecalho + enderecoexibido + "</font>"

        Return cabecalho

    End Function
    Public Function RetornaSTRHTMLimagemempresanalista(codigoempresa As String, listafotosempresas As List(Of String)) As String
        For i = 0 To listafotosempresas.Count - 1
            If codigoempresa = listafotosempresas(i) Then
                Return listafotosempresas(i + 1)
            End If
            i = i + 1
        Next
        Return ""
    End Function
    Public Function RetornaSTRHTMLimagemfuncionarionalista(codigofuncionario As String, listafotosfuncionarios As List(Of String)) As String
        For i = 0 To listafotosfuncionarios.Count - 1
            If codigofuncionario = listafotosfuncionarios(i) Then
                Return listafotosfuncionarios(i + 1)
            End If
            i = i + 1
        Next
        Return ""
    End Function
    Public Function CriaElementoEmpresaHTMLcomLogomarca(cabecalhoempresa As String, base64String As String) As String
        Try
            Using stringWriter = New StringWriter()
                Using writer = New HtmlTextWriter(stringWriter)
                    writer.AddAttribute(HtmlTextWriterAttribute.Class, "c")
                    writer.RenderBeginTag(HtmlTextWriterTag.Div)

                    writer.RenderBeginTag(HtmlTextWriterTag.A)
                    Dim image As New System.Web.UI.WebControls.Image
                    image.ImageUrl = "data:image/png;base64," & base64String
                    writer.AddAttribute(HtmlTextWriterAttribute.Title, "LOGOMARCA")
                    writer.AddAttribute(HtmlTextWriterAttribute.Src, image.ImageUrl)
                    writer.AddAttribute(HtmlTextWriterAttribute.Align, "left")
                    writer.AddAttribute(HtmlTextWriterAttribute.Width, "50")
                    writer.AddAttribute(HtmlTextWriterAttribute.Height, "50")
                    writer.AddAttribute("div style", "margin: 22px 20px 10px 24px;")
                    writer.RenderBeginTag(HtmlTextWriterTag.Img)
                    writer.Write("<p style = ""font-size:60%"">" & cabecalhoempresa & "</p>" & vbCrLf)
                    writer.RenderEndTag()
                    writer.RenderEndTag()
                    writer.RenderEndTag()
                End Using
                Return stringWriter.ToString()
            End Using
        Catch ex As Exception
            Return "ERRO AO CRIAR CABEÇALHO COM LOGOMARCA"
        End Try
    End Function
    Public Function CriaElementoHTMLfotofuncionario(textoexibido As String, base64String As String) As String
        Try
            Using stringWriter = New StringWriter()
                Using writer = New HtmlTextWriter(stringWriter)
                    writer.AddAttribute(HtmlTextWriterAttribute.Class, "c")
                    writer.RenderBeginTag(HtmlTextWriterTag.Div)

                    writer.RenderBeginTag(HtmlTextWriterTag.A)
                    Dim image As New System.Web.UI.WebControls.Image
                    image.ImageUrl = "data:image/png;base64," & base64String
                    writer.AddAttribute(HtmlTextWriterAttribute.Title, "FOTO")
                    writer.AddAttribute(HtmlTextWriterAttribute.Src, image.ImageUrl)
                    writer.AddAttribute(HtmlTextWriterAttribute.Align, "left")
                    writer.AddAttribute(HtmlTextWriterAttribute.Width, "60")
                    writer.AddAttribute(HtmlTextWriterAttribute.Height, "60")
                    writer.AddAttribute("div style", "margin: 22px 20px 10px 24px;")
                    writer.RenderBeginTag(HtmlTextWriterTag.Img)
                    writer.Write("<p style = ""font-size:60%"">" & textoexibido & "</p>" & vbCrLf)
                    writer.RenderEndTag()
                    writer.RenderEndTag()
                    writer.RenderEndTag()
                End Using
                Return stringWriter.ToString()
            End Using
        Catch ex As Exception
            Return "ERRO AO CRIAR CABEÇALHO COM LOGOMARCA"
        End Try
    End Function
    Public Function Retornalistafotosempresas(listadadosempresas As List(Of String), tipobasedados As String, ConexaoClienteCrypt As String) As List(Of String)
        Dim listaresultadofotos As New List(Of String)
        For i = 0 To listadadosempresas.Count - 1 Step 74
            Dim codigoempresa As String = listadadosempresas(i)
            listaresultadofotos.Add(codigoempresa)
            listaresultadofotos.Add(RetornaSTRHTMLimagemempresa(codigoempresa, tipobasedados, ConexaoClienteCrypt))
            i = i + 1
        Next

        Return listaresultadofotos
    End Function
    Public Function Retornalistafotosfuncionarios(listadadosfuncionarios As List(Of String), tipobasedados As String, ConexaoClienteCrypt As String) As List(Of String)
        Dim listaresultadofotos As New List(Of String)
        For i = 0 To listadadosfuncionarios.Count - 1 Step 67
            Dim codigofuncionario As String = listadadosfuncionarios(i)
            listaresultadofotos.Add(codigofuncionario)
            listaresultadofotos.Add(RetornaSTRHTMLimagemfuncionario(codigofuncionario, tipobasedados, ConexaoClienteCrypt))
            i = i + 1
        Next

        Return listaresultadofotos
    End Function

    Public Function RetornaSTRHTMLimagemfuncionario(codigofuncionario As String, tipobasedados As String, ConexaoClienteCrypt As String) As String
        Dim FotosFuncionarios As New DadosFotos
        Dim img As New System.Web.UI.WebControls.Image

        Dim Retorna As Byte() = Nothing
        Try
            Retorna = FotosFuncionarios.RetornaFotoServidorAsByte(codigofuncionario, "2", tipobasedados, ConexaoClienteCrypt)
            If Not IsNothing(Retorna) Then
                If Retorna.Length > 0 Then
                    Return System.Convert.ToBase64String(Retorna, 0, Retorna.Length)
                End If
            End If
            Return ""
        Catch
            Return ""
        End Try

    End Function
    Public Function RetornaSTRHTMLimagemempresa(codigoempresa As String, tipobasedados As String, ConexaoClienteCrypt As String) As String
        Dim FotosEmpresas As New DadosFotos
        Dim img As New System.Web.UI.WebControls.Image

        Dim Retorna As Byte() = Nothing
        Try
            Retorna = FotosEmpresas.RetornaFotoServidorAsByte(codigoempresa, "3", tipobasedados, ConexaoClienteCrypt)

            If Not IsNothing(Retorna) Then
                If Retorna.Length > 0 Then
                    Return System.Convert.ToBase64String(Retorna, 0, Retorna.Length)
                End If
            End If
            Return ""
        Catch
            Return ""
        End Try

    End Function

    Public Function Enviaemailbaseconcluida(codigobasevazia As String, codigoclientecadastrado As String, strorigem As String, plataforma As String, tipobase As String, strconexao As String) As Boolean
        Dim mensagem As String = "INICIO DE TESTE DE CLIENTE - CADASTRO DE CLIENTE VIA " & strorigem + "<br>"
        mensagem += "Plataforma:" + plataforma + "<br>"
        If codigobasevazia = "" Then
            mensagem += " ATENÇÃO: NÃO HÁ BASES DE DADOS DISPONÍVEIS (MYSQL) : REQUER CRIAÇÃO DE NOVAS BASES!"

        End If
        Dim dadosclienteobj As New Dadosclientes
        Dim dadosclientetestador As New List(Of String)
        dadosclientetestador = dadosclienteobj.Retornadadosclientes(codigoclientecadastrado, CInt(tipobase), strconexao)
        Dim razaosocial As String = dadosclientetestador(2)
        Dim responsavel As String = dadosclientetestador(9)
        Dim nomeimovel As String = dadosclientetestador(8)
        Dim cep As String = dadosclientetestador(11)
        Dim cidade As String = dadosclientetestador(13)
        Dim bairro As String = dadosclientetestador(14)
        Dim endereco As String = dadosclientetestador(15)
        Dim telefone As String = dadosclientetestador(30)
        Dim textowhats As String = "Ol&aacute;! Somos a Fornecedor Sistemas. Empresa desenvolvedora do Ponto Digital. Estamos a disposi&ccedil;&atilde;o em caso de d&uacute;vidas ou suporte t&eacute;cnico."
        textowhats = textowhats.Replace(" ", "%20")
        Dim whatsapplink As String = "https://api.whatsapp.com/send?phone=55" + telefone.Replace("-", "").Replace(" ", "").Replace("(", "").Replace(")", "").Replace(".", "").Trim + "&text=" + textowhats

        telefone = telefone + " " + whatsapplink
        Dim email As String = dadosclientetestador(33)

        mensagem += "DADOS DO CLIENTE:" + "<br>"
        mensagem += razaosocial + "<br>"
        mensagem += "Responsável:" + responsavel + "<br>"
        mensagem += nomeimovel + "<br>"
        mensagem += "PESSOA JURÍDICA" + "<br>"

        mensagem += "CEP: " + cep + "<br>"
        mensagem += cidade + "<br>"
        mensagem += "n°" + bairro + endereco + "<br>"
        mensagem += "Telefone: " + telefone + "<br>"
        mensagem += "E-mail:" + email + "<br>"
        mensagem += "Código Interno de Cadastro (CLIENTE): " + codigoclientecadastrado + "<br>"
        mensagem += "Código Interno de Cadastro (BASE DADOS): " + codigobasevazia + "<br>"
        mensagem += "Plataforma: " + plataforma + "<br>"

        Dim ipcliente = GetIpRemoto()
        Dim mensagemretorno As String

        mensagemretorno = EnviarEmailSMTPNAORESPONDA("INICIO DE TESTE DE CLIENTE", mensagem + "<br>IP = " + ipcliente, "contato@fornecedor.example", True)
        If Mid(mensagemretorno, 1, 1) = "1" Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function ConfigurarTabelaseUsuariosIniciais(cnpjnovo As String, razaosocial As String, responsavel As String, tipobasedados As String, StrConexaoclientesuso As String) As Boolean
        Try
            Dim Configuracaoobj As New Dadosconfiguracoes
            Dim Querytabelasnovas As String = Configuracaoobj.RetornaParametrosServidor(StrConexaoclientesuso, 3, False)
            Dim novastringconexao As String = RetornaStrConexaobasenova(cnpjnovo, tipobasedados, StrConexaoclientesuso)
            Dim tabelas As String() = Querytabelasnovas.Split(";")
            Dim index As Integer = 0
            Dim comando As String
            Dim falhou As Boolean = False
            For index = 0 To tabelas.GetUpperBound(0)
                comando = tabelas(index)
                ' The blank piece after the last ";" fails as an empty command and is not counted.
                If Not Executacomandonoservidor(novastringconexao, comando) AndAlso comando.Trim <> "" Then falhou = True
            Next


            Querytabelasnovas = Configuracaoobj.RetornaParametrosServidor(StrConexaoclientesuso, 4, False)
            tabelas = Querytabelasnovas.Split(";")
            For index = 0 To tabelas.GetUpperBound(0)
                comando = tabelas(index)
                comando = comando.Replace("[USERINI]", EscapaTextoSql(Mid(responsavel, 1, 100)))
                comando = comando.Replace("[EMPRESATESTEDESISTEMA]", EscapaTextoSql(razaosocial))
                comando = comando.Replace("[XXX.XXX.XXX/XXXX-XX]", EscapaTextoSql(cnpjnovo))
                If Not Executacomandonoservidor(novastringconexao, comando) AndAlso comando.Trim <> "" Then falhou = True
            Next
            Return Not falhou
        Catch ex As Exception
            Return False
        End Try


    End Function

    Private Shared Function EscapaTextoSql(valor As String) As String
        If String.IsNullOrEmpty(valor) Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function
    Public Function ConvertHexToBytes(ByVal hex As String) As Byte()
        Dim bytesarray((hex.Length / 2) - 1) As Byte
        For index As Integer = 0 To hex.Length - 1 Step 2
            bytesarray(index / 2) = Convert.ToByte(hex.Substring(index, 2), 16)
        Next
        Return bytesarray
    End Function
    Public Function Func_Ultimo_Dia_Mes(paramDataX As Date) As Date
        Dim Cnt_dtProxMes As Date
        Func_Ultimo_Dia_Mes = DateAdd("m", 1, DateSerial(Year(paramDataX), Month(paramDataX), 1))
        Func_Ultimo_Dia_Mes = DateAdd("d", -1, Func_Ultimo_Dia_Mes)
    End Function

    Function RetornanomeBanco(codbanco As Integer) As String

        Dim strpai As String
        Dim strtexto As String
        Select Case Int(codbanco)
            Case 1
                Return "BANCO DO BRASIL"
            Case 33
                Return "SANTANDER"
            Case 104
                Return "CAIXA ECONÔMICA FEDERAL"
            Case 237
                Return "BRADESCO"
            Case 341
                Return "ITAU"
            Case Else
                Return "BANCO NÃO HOMOLOGADO - CONTACTAR SUPORTE"
        End Select

    End Function

    Public Function AjustarDetalhesAdicionaisdoArquivo(nome_arq_remessa As String, numArqRemessa As Integer, acao As String, diasacaoboleto As String) As Boolean
        Dim remessabanco As String = ""
        If File.Exists(nome_arq_remessa) Then
            Dim fsleitura As New StreamReader(nome_arq_remessa)
            Try
            Dim linha As String
            linha = fsleitura.ReadLine
            linha = Mid(linha, 1, 157) & Format(numArqRemessa, "00000#") & "05000000                    " & Mid(linha, 192)

            Do While linha IsNot Nothing
                If linha.Trim.Replace(vbCrLf, "") <> "" Then

                    If Mid(linha, 14, 1) = "P" Then  'Entrada Titulo (Tipo de Registro)
                        linha = Mid(linha, 1, 109) & Format(Now, "ddMMyyyy") & Mid(linha, 118)
                        If acao = "DEVOLVER" Then
                            linha = Mid(linha, 1, 223) & "1" & Format(Convert.ToInt16(diasacaoboleto), "00#") & Mid(linha, 228)
                        Else
                            linha = Mid(linha, 1, 220) & "1" & Format(Convert.ToInt16(diasacaoboleto), "0#") & Mid(linha, 224)
                        End If
                    End If
                    If InStr(linha, "REMESSA-PRODUCAO") > 0 Then
                        linha = Mid(linha, 1, 157) & Format(numArqRemessa, "00000#") & "05000000                    " & Mid(linha, 192)
                    End If
                    remessabanco = remessabanco & linha & vbCrLf

                End If
                linha = fsleitura.ReadLine()
            Loop
            Finally
            fsleitura.Close()
            End Try


            Dim newCI As New System.Globalization.CultureInfo("pt-BR")
            Dim fsauxremessa As New FileStream(nome_arq_remessa, FileMode.Create)
            Try
            Dim encoding As Encoding = Encoding.GetEncoding(newCI.TextInfo.ANSICodePage)
            Dim body = Mid(remessabanco, 1, remessabanco.Length - 2) 'retirando o último enter

            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(fsauxremessa, encoding)

            sw.WriteLine(body)
            sw.Flush()
            sw.Close()

            Finally
            fsauxremessa.Close()
            End Try

            Return True
        Else
            Return False

        End If

    End Function

    ''' <summary>
    ''' Retorna o Cabeçalho de Relatórios Web para ser exibido no cabeçalho, empresa e data do ocorrido
    ''' </summary>
    ''' <returns></returns>
    Public Function Cabecalhoweb(cabecalhoempresa As String, codigoemrpesa As String, datainicio As DateTime, datafim As DateTime, titulorelatorio As String, Strconexao As String) As String
        Dim marcacao As String = "<hr>" + vbCrLf
        Dim mensagem As String
        Dim Empresaobj As New Dadosempresas
        cabecalhoempresa = cabecalhoempresa.Replace(vbCrLf, "<br>")
        Dim template As String = "<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf & "<body>"
        template += marcacao

        template += CriaElementoDadosEmpresaHTML(cabecalhoempresa, codigoemrpesa, Strconexao)
        template += marcacao
        template += "<center><h1><font color=" + """" + "#0000FF" + """" + ">" & titulorelatorio & "</h1></center></font>"

        template += marcacao
        Return template
    End Function

    Public Function CriaElementoDadosEmpresaHTML(cabecalhoempresa As String, codigoempresa As String, Strconexao As String) As String
        Using stringWriter = New StringWriter()
            Using writer = New HtmlTextWriter(stringWriter)
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "c")
                writer.RenderBeginTag(HtmlTextWriterTag.Div)

                writer.RenderBeginTag(HtmlTextWriterTag.A)
                Dim image As New System.Web.UI.WebControls.Image
                Dim FotosEmpresas As New DadosFotos
                writer.AddAttribute(HtmlTextWriterAttribute.Title, " ")
                writer.AddAttribute(HtmlTextWriterAttribute.Src, image.ImageUrl)
                writer.AddAttribute(HtmlTextWriterAttribute.Align, "right")
                writer.AddAttribute(HtmlTextWriterAttribute.Width, "75")
                writer.AddAttribute(HtmlTextWriterAttribute.Height, "75")
                writer.AddAttribute("div style", "margin: 22px 20px 10px 24px;")
                writer.RenderBeginTag(HtmlTextWriterTag.Img)
                writer.Write(cabecalhoempresa & "</br>" & " " & vbCrLf)
                writer.RenderEndTag()
                writer.RenderEndTag()
                writer.RenderEndTag()
            End Using
            Return stringWriter.ToString()
        End Using
    End Function


    Function EnviarEmailSMTPPlataformasX(assunto As String, corpodoemail As String, destinatario As String, formatohtml As Boolean, listaanexos As List(Of String), tipobase As String, strconexao As String) As String
        Dim servidorsmtp As String = String.Empty
        Dim enderecosmsolicitante As String = String.Empty
        Dim portassmtp As String = String.Empty
        Dim senhaemail As String = String.Empty
        Dim enviascopia As Boolean = False
        Dim usarumemailparaasrespostasapenasexibintdoumasenhacontato As Boolean = False
        Dim enderecoresponder As String = String.Empty

        Dim listaretorno As New List(Of String)
        listaretorno = Configuracoes2.RetornaParametrosLocal("100", tipobase, strconexao)
        If listaretorno.Count > 4 Then
            servidorsmtp = listaretorno(1)
            enderecosmsolicitante = listaretorno(2)
            portassmtp = listaretorno(3)
            senhaemail = listaretorno(4)
            Dim enviarcopia As String = listaretorno(5)
            If enviarcopia = "True" Or enviarcopia = "1" Then enviascopia = True

            Dim usarresp As String = listaretorno(6)
            If usarresp = "True" Or usarresp = "1" Then usarumemailparaasrespostasapenasexibintdoumasenhacontato = True

            enderecoresponder = listaretorno(7)
        End If
        senhaemail = Crypto.Decrypt(senhaemail, "CHAVE_CRIPTOGRAFIA")

        Dim SmtpClient As New SmtpClient
        Dim mail As New MailMessage

        SmtpClient.Credentials = New System.Net.NetworkCredential(enderecosmsolicitante, senhaemail)
        SmtpClient.Host = servidorsmtp

        SmtpClient.Port = CInt(portassmtp)
        mail.From = New MailAddress(enderecosmsolicitante)

        If usarumemailparaasrespostasapenasexibintdoumasenhacontato = True Then
            If enderecoresponder <> "" Then
                mail.From = New MailAddress(enderecoresponder)
                If enviascopia Then mail.CC.Add(enderecosmsolicitante)
            Else
                mail.From = New MailAddress(enderecosmsolicitante)
                If enviascopia Then mail.CC.Add(enderecosmsolicitante)
            End If
        Else
            mail.From = New MailAddress(enderecosmsolicitante)
            If enviascopia Then mail.CC.Add(enderecosmsolicitante)
        End If
        mail.To.Add(destinatario)
        mail.Subject = assunto
        mail.IsBodyHtml = formatohtml
        mail.Body = corpodoemail
        Dim Anexo As String

        For x = 0 To listaanexos.Count - 1
            Anexo = listaanexos(x)
            If IO.File.Exists(Anexo) Then
                Dim attachment As System.Net.Mail.Attachment
                attachment = New System.Net.Mail.Attachment(Anexo)
                mail.Attachments.Add(attachment)
            End If
        Next

        Try
            SmtpClient.Send(mail)
            Return 1

        Catch ex As Exception
            Return Err.Description
        Finally
            mail.Dispose()
            SmtpClient.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Retorna a descrição da atividade econômica para base municipal
    ''' </summary>
    ''' <param name="codigoatividade"></param>
    ''' <returns></returns>
    Public Function Retornadescricaoatividade(codigoatividade As String) As String
        If codigoatividade = "" Then
            Return ""
        End If
        codigoatividade = codigoatividade.Replace(".", "").Replace("-", "").Trim
        Select Case codigoatividade
            Case "0104"
                Return "Elaboração de programas de computadores, inclusive de jogos eletrônicos."
            Case "3101"
                Return "Serviço técnico em edificações, eletrônica, eletrotécnica, mecânica e telecomunicações"
            Case "1401"
                Return "Lubrificação, limpeza, lustração, revisão, carga e recarga, conserto, restauração, blindagem, manutenção e conservação de máquinas, veículos, aparelhos, equipamentos, motores, elevadores ou de qualquer objeto (exceto peças e partes empregadas, que ficam sujeitas ao ICMS)."
            Case "1706"
                Return "Propaganda e Publicidade"
            Case "0604"
                Return "GINATICA, DANCA, ESPORTES, NATACAO, ARTES MARCIAIS E DEMAIS ATIVIDADES FISICAS"
            Case Else
                Return "Atividade Código: " + codigoatividade
        End Select
    End Function
    Public Function RetornadescricaoCNAE(codigoCNAE As String) As String
        codigoCNAE = codigoCNAE.Replace(".", "")
        Select Case codigoCNAE
            Case "6203100"
                Return "DESENVOLVIMENTO E LICENCIAMENTO DE PROGRAMAS DE COMPUTADOR NÃO-CUSTOMIZÁVEIS"
            Case "4520001"
                Return "SERVIÇOS DE MANUTENÇÃO E REPARAÇÃO MECÂNICA DE VEÍCULOS AUTOMOTORES"
            Case "4744001"
                Return "Comércio varejista de ferragens e ferramentas"
            Case "6010100"
                Return "ATIVIDADES DE RÁDIO"
            Case "6141800"
                Return "Operadoras de televisão por assinatura por cabo"
            Case "9313100"
                Return "Atividades de Condicionamento Físico"
            Case Else
                Return "Código CNAE não Implementado"

        End Select
    End Function


    Public Function RetornaLinkNotaMunicipio(cnpjcliente As String, strufmunicipio As String, chaveautentica As String) As String
        'Formato em Sítio para NFSE Novafriburgo
        Dim cpfcnpj = cnpjcliente
        cpfcnpj = cpfcnpj.Replace(".", "")
        cpfcnpj = cpfcnpj.Replace("/", "")
        cpfcnpj = cpfcnpj.Replace("\", "")
        cpfcnpj = cpfcnpj.Replace("-", "")
        cpfcnpj = cpfcnpj.Trim
        If cpfcnpj.Length > 14 Then
            cpfcnpj = Mid(cpfcnpj, 2)

        End If
        Select Case strufmunicipio
            Case "RJNOVAFRIBURGO"
                Return "https://rj-novafriburgo-pm-nfs.cloud.el.com.br//paginas/sistema/autenticacaoNota.jsf?cpfCnpj=" + cpfcnpj + "&chave=" + chaveautentica
            Case Else
                Return "Link do Municipio Não Definido: " + strufmunicipio

        End Select
    End Function

    Public Sub Prenchecomboespecie(ComboEspecie As DropDownList, codigobanco As String)
        ComboEspecie.Items.Clear()
        Select Case codigobanco
            Case "1", "001"
                With ComboEspecie.Items
                    .Add("DMI - DUPLICATA DE VENDA MERCANTIL POR INDICACAO")
                    .Add("DM - Duplicata Mercantil")
                    .Add("DSI - DUPLICATA DE PRESTACAO DE SERVICOS POR INDICACAO DE COMPROVANTE")
                    .Add("NP - NOTA PROMISSORIA")
                    .Add("ME - MENSALIDADE ESCOLAR")
                    .Add("DS - DUPLICATA DE PRESTACAO DE SERVICOS ORIGINAL")
                    .Add("CT - ESPECIE DE CONTRATO")
                    .Add("LC - LETRA DE CAMBIO")
                    .Add("CPS - CONTA DE PRESTACAO DE SERVICOS DE PROF. LIBERAL OU DECLARACAO DO PROFISSIONAL")
                    .Add("EC - ENCARGOS CONDOMINIAIS")
                    .Add("DD - DOCUMENTO DE DIVIDA")
                    .Add("CCB - CEDULA DE CREDITO BANCARIO")
                    .Add("CBI - CEDULA DE CREDITO BANCARIO POR INDICACAO")
                    .Add("CH(-CHEQUE)")
                    .Add("CM - CONTRATO DE MUTUO")
                    .Add("RA - RECIBO DE ALUGUEL PARA PESSOA JURIDICA(CONTRATO ALUGUEL E RECIBO)")
                    .Add("CD - CONFISSAO DE DIVIDA APENAS PARA FALENCIA UMA DECLARACAO DO DEVEDOR")
                    .Add("FS - FATURA DE SERVICO")
                    .Add("TA - TERMO DE ACORDO - EX. ACAO TRABALHISTA")
                    .Add("CC - CONTRATO DE CAMBIO")
                    .Add("DV - DIVERSOS - QUANDO NAO ENQUADRAR NA RELACAO ACIMA")
                    .Add("DR Duplicata Rural")
                    .Add("NCC Nota de Crédito Comercial")
                    .Add("NCE Nota de Crédito à Exportação")
                    .Add("NCI Nota de Crédito Industrial")
                    .Add("NCR Nota de Crédito Rural")
                    .Add("NPR Nota Promissória Rural")
                    .Add("TM Triplicata Mercantil")
                    .Add("TS Triplicata de Serviço")
                    .Add("NS Nota de Seguro")
                    .Add("RC Recibo")
                    .Add("FAT Fatura")
                    .Add("ND Nota de Débito")
                    .Add("AP Apólice de Seguro")
                    .Add("PC Parcela de Consórcio")
                    .Add("NF Nota Fiscal")
                    .Add("CPR Cédula de Produto Rural")
                    .Add("CC Cartão de Crédito")
                    .Add("BP Boleto de Proposta")
                    .Add("OU Outros")

                End With
                ComboEspecie.Text = "DM - Duplicata Mercantil"
            Case Else
                With ComboEspecie.Items
                    .Add("DMI - DUPLICATA DE VENDA MERCANTIL POR INDICACAO")
                    .Add("DM - DUPLICATA DE VENDA MERCANTIL")
                    .Add("DSI - DUPLICATA DE PRESTACAO DE SERVICOS POR INDICACAO DE COMPROVANTE")
                    .Add("NP - NOTA PROMISSORIA")
                    .Add("ME - MENSALIDADE ESCOLAR")
                    .Add("DS - DUPLICATA DE PRESTACAO DE SERVICOS ORIGINAL")
                    .Add("CT - ESPECIE DE CONTRATO")
                    .Add("LC - LETRA DE CAMBIO")
                    .Add("CPS - CONTA DE PRESTACAO DE SERVICOS DE PROF. LIBERAL OU DECLARACAO DO PROFISSIONAL")
                    .Add("EC - ENCARGOS CONDOMINIAIS")
                    .Add("DD - DOCUMENTO DE DIVIDA")
                    .Add("CCB - CEDULA DE CREDITO BANCARIO")
                    .Add("CBI - CEDULA DE CREDITO BANCARIO POR INDICACAO")
                    .Add("CH(-CHEQUE)")
                    .Add("CM - CONTRATO DE MUTUO")
                    .Add("RA - RECIBO DE ALUGUEL PARA PESSOA JURIDICA(CONTRATO ALUGUEL E RECIBO)")
                    .Add("CD - CONFISSAO DE DIVIDA APENAS PARA FALENCIA UMA DECLARACAO DO DEVEDOR")
                    .Add("FS - FATURA DE SERVICO")
                    .Add("TA - TERMO DE ACORDO - EX. ACAO TRABALHISTA")
                    .Add("CC - CONTRATO DE CAMBIO")
                    .Add("DV - DIVERSOS - QUANDO NAO ENQUADRAR NA RELACAO ACIMA")
                    .Add("DR Duplicata Rural")
                    .Add("NCC Nota de Crédito Comercial")
                    .Add("NCE Nota de Crédito à Exportação")
                    .Add("NCI Nota de Crédito Industrial")
                    .Add("NCR Nota de Crédito Rural")
                    .Add("NPR Nota Promissória Rural")
                    .Add("TM Triplicata Mercantil")
                    .Add("TS Triplicata de Serviço")
                    .Add("NS Nota de Seguro")
                    .Add("RC Recibo")
                    .Add("FAT Fatura")
                    .Add("ND Nota de Débito")
                    .Add("AP Apólice de Seguro")
                    .Add("PC Parcela de Consórcio")
                    .Add("NF Nota Fiscal")
                    .Add("CPR Cédula de Produto Rural")
                    .Add("CC Cartão de Crédito")
                    .Add("BP Boleto de Proposta")
                    .Add("OU Outros")

                End With
                ComboEspecie.Text = "DM - DUPLICATA DE VENDA MERCANTIL"
        End Select

    End Sub


    Public Function Retornaenderecogps(latitude As String, longitude As String) As String
        Dim Json As String
        Dim endereco As String = "https://nominatim.openstreetmap.org/reverse?format=json&lon=" + longitude.Replace(",", ".") + "&lat=" + latitude.Replace(",", ".")
        Dim strResposta As String = ""
        Try

            Dim fsRequest1 As System.Net.HttpWebRequest = CType(WebRequest.Create(endereco), System.Net.HttpWebRequest)
            Dim fsResponse As System.Net.HttpWebResponse = CType(fsRequest1.GetResponse(), System.Net.HttpWebResponse)

            Dim fsResponseStream As Stream = fsResponse.GetResponseStream()
            Dim fsStreamReader As New StreamReader(fsResponseStream, System.Text.Encoding.GetEncoding("ISO-8859-1"))
            Do While fsStreamReader.Peek() > -1
                strResposta = strResposta &
                    fsStreamReader.ReadLine() & vbCrLf
            Loop
            fsResponse.Close()
            Json = strResposta

        Catch ex As Exception
            Return "Não Disponível Erro:" + Err.Description
        End Try

        Dim com1 As Integer = InStr(strResposta, "display_name")
        Dim datahoraaux As String = ""
        If (com1 > 0) Then
            datahoraaux = Mid(strResposta, com1 + 12 + 3)
        End If
        Dim com2 As Integer = InStr(datahoraaux, "address")
        If (com2 > 0) Then
            datahoraaux = Mid(datahoraaux, 1, com2 - 4)
        End If
        Return datahoraaux
    End Function
    Public Function extraircepdoendereco(endereco As String) As String
        Dim retorno As String = endereco
        If retorno.Length > 28 Then
            retorno = Mid(endereco, endereco.Length - 20)
        End If
        retorno = String.Join(Nothing, System.Text.RegularExpressions.Regex.Split(retorno, "[^\d]"))
        retorno = retorno.Replace("-", "")
        retorno = retorno.Trim
        retorno = Mid(retorno, 1, 2) + "." + Mid(retorno, 3, 3) + "-" + Mid(retorno, 6, 3)
        Return retorno

    End Function

    Public Function retornacodigoebgecomcep(cep As String) As String
        'http://www.buscarcep.com.br/?cep=90470-180&formato=xml&chave=Chave_Gratuita_BuscarCep&identificador=cliente1
        Dim cepclean As String = cep.Replace("-", "")
        cepclean = cepclean.Replace(".", "")
        If IsNumeric(cepclean) = False Or (cepclean.Trim = "") Or cepclean.Trim.Length < 8 Then
            Return False
        End If
        Dim Json As String
        Dim endereco = "http://www.buscarcep.com.br/?cep=" + cepclean + "&formato=xml&chave=Chave_Gratuita_BuscarCep&identificador=cliente1"
        Dim strResposta As String = ""
        Try
            Dim fsRequest As System.Net.HttpWebRequest = CType(WebRequest.Create(endereco), System.Net.HttpWebRequest)
            Dim fsResponse As System.Net.HttpWebResponse = CType(fsRequest.GetResponse(), System.Net.HttpWebResponse)

            Dim fsResponseStream As Stream = fsResponse.GetResponseStream()
            Dim fsStreamReader As New StreamReader(fsResponseStream, System.Text.Encoding.GetEncoding("ISO-8859-1"))
            Do While fsStreamReader.Peek() > -1
                strResposta = strResposta &
                    fsStreamReader.ReadLine() & vbCrLf
            Loop
            fsResponse.Close()
            Json = strResposta
            If strResposta.Trim = "" Then
                Return ""
            End If
        Catch ex As Exception
            Beep()
        End Try
        Dim inicio As Integer = InStr(strResposta, "<ibge_municipio_verificador>")
        Dim final As Integer = 0
        If (inicio > 0) Then
            final = InStr(strResposta, "</ibge_municipio_verificador>")
        End If
        Dim codigox As String
        If (final <> 0) And (final > inicio) Then
            codigox = strResposta.Substring(inicio + 27, (final - inicio - 28))
        Else
            codigox = ""

        End If
        Return codigox


    End Function


End Class
