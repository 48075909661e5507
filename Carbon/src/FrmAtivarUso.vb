' Drives a two-page product activation form and a subscription page. The first page looks up a
' company's CNPJ on a public web service, fills the address fields from the JSON reply and then
' emails a random five-digit code to the address typed by the user. The second page checks that
' code against the one kept in a field, with three attempts. It then inserts or updates the client
' record, claims an empty database base for new CNPJs and activates the system. A separate
' subscription page emails a billing request or shows a PIX image for the chosen employee-count
' plan.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports zalratec

Public Class FrmAtivarUso


   ''' <summary>
   ''' Seconds left in the wait shown after an HTTP 429 reply; the timer counts it down and every
   ''' path that starts the wait resets it to 59.
   ''' </summary>
   Dim tempoconta As Integer = 59
   ''' <summary>
   ''' Holds the code from the latest email, so a resend replaces it and an earlier code no longer
   ''' matches in CMdconcluir_Click.
   ''' </summary>
   Dim codigogeradoativacao As String
   ''' <summary>
   ''' Wrong-code attempts left for the whole life of the form; it is never restored, and the
   ''' application exits when it reaches zero.
   ''' </summary>
   Dim tentativas As Integer = 3
   Dim classebuscabasesdedados As New zalratec.Clientesuso
   ''' <summary>
   ''' Cached company record for the billing request; Button4_Click fetches it only while it holds
   ''' fewer than 4 entries, so later clicks reuse it.
   ''' </summary>
   Dim LISTADADOSempresas As New List(Of String)
   Dim classebuscaempresas As New zalratec.Dadosempresas
   Private Sub CmdConsultar_Click(sender As Object, e As EventArgs) Handles CmdConsultar.Click



       ConsultaCNPJAtiva()
   End Sub
   ''' <summary>
   ''' Runs the lookup into a throwaway ListView, decides between error and success from its rows,
   ''' and on success locks the CNPJ and copies the reply into the form.
   ''' </summary>
   Sub ConsultaCNPJAtiva()


       Lbltempocontador.Text = "Analisando CNPJ, aguarde..."
       Lbltempocontador.Visible = True
       DoEvents()
       Dim lstv1 As New ListView
       LblmensagemCNPJ.Visible = False
       Dim processacontinua As Boolean
       processacontinua = True
       Lbltempocontador.Visible = False
       ' A False result means ConsultaeretornadadosCNPJ has already shown its own message and
       ' maybe started the countdown, so nothing more is done here.
       If ConsultaeretornadadosCNPJ(TxtCNPJ.Text, lstv1) Then
           ' Fewer than three rows cannot hold the status row read below, so only the generic
           ' error message is shown.
           If lstv1.Items.Count <= 2 Then
               processacontinua = False
           End If
           Dim mensagemerro As String = "Erro ao Consultar CNPJ!"
           If processacontinua Then
               ' Rows hold index, key and value, so this reads the value of the third JSON
               ' property; "ERROR" there makes the fourth property's value the message.
               If lstv1.Items(2).SubItems(2).Text = "ERROR" Then
                   mensagemerro = lstv1.Items(3).SubItems(2).Text
                   LblmensagemCNPJ.Visible = True
                   ' The reply text may carry the HTTP 429 (too many requests) status; in that
                   ' case the countdown replaces the message label.
                   If InStr(mensagemerro, "429") > 0 Then
                       mensagemerro = "Próxima tentativa em menos de 1 Minuto!" & vbCr & "Aguarde..."
                       tempoconta = 59
                       Tempocontador.Enabled = True
                       Lbltempocontador.Visible = True
                       LblmensagemCNPJ.Visible = False
                   End If
                   MsgBox(Mid(mensagemerro, 1, 100), vbInformation, nomeaplicativo)
                   FramedadosCNPJ.Visible = False
                   Exit Sub

               End If
           End If
           If processacontinua = False Then
               MsgBox(mensagemerro, vbInformation, nomeaplicativo)
               LblmensagemCNPJ.Visible = True
               FramedadosCNPJ.Visible = False
               Exit Sub
           End If
           ' From here the CNPJ and the lookup button are locked, so a second lookup on this form
           ' needs the form to be reopened.
           TxtCNPJ.ReadOnly = True
           CmdConsultar.Enabled = False
           ' Each field is locked only when the reply filled it, so the user can still type
           ' whatever the service left blank.
           txtrazaosocial.Text = retornaitemnalistajson(lstv1, "nome")
           If txtrazaosocial.Text <> "" Then
               txtrazaosocial.ReadOnly = True
           End If
           txtfantasia.Text = retornaitemnalistajson(lstv1, "fantasia")
           If txtfantasia.Text <> "" Then
               txtfantasia.ReadOnly = True
           End If

           txttelefone.Text = retornaitemnalistajson(lstv1, "telefone")
           If txttelefone.Text <> "" Then
               txttelefone.ReadOnly = True
           End If
           txtcep.Text = retornaitemnalistajson(lstv1, "cep")
           If txtcep.Text <> "" Then
               txtcep.ReadOnly = True
           End If
           txtlogradouro.Text = retornaitemnalistajson(lstv1, "logradouro")
           If txtlogradouro.Text <> "" Then
               txtlogradouro.ReadOnly = True
           End If

           txtnumero.Text = retornaitemnalistajson(lstv1, "numero")
           If txtnumero.Text <> "" Then
               txtnumero.ReadOnly = True
           End If

           txtmunicipio.Text = retornaitemnalistajson(lstv1, "municipio")
           If txtmunicipio.Text <> "" Then
               txtmunicipio.ReadOnly = True
           End If

           comboestado.Text = retornaitemnalistajson(lstv1, "uf")
           If comboestado.Text <> "" Then
               ' Only a non-empty abbreviation goes through the helper, and the combo shows
               ' whatever text it returns.
               comboestado.Text = FuncoesPrincipais.Utilitarios.retornaestadopelasigla(comboestado.Text)
               comboestado.Enabled = False
           End If

           txtbairro.Text = retornaitemnalistajson(lstv1, "bairro")
           If txtbairro.Text <> "" Then
               txtbairro.ReadOnly = True
           End If

           ' The looked-up email goes to a label rather than the email box; CMdconcluir_Click
           ' stores it as the second email of the client.
           lblemail2.Text = retornaitemnalistajson(lstv1, "email")
           FramedadosCNPJ.Visible = True
       End If


   End Sub
   ''' <summary>
   ''' Scans rows in order and compares the key column without regard to case, returning the value
   ''' column of the first match or "" when no row matches.
   ''' </summary>
   Private Function retornaitemnalistajson(listadadosdaempresa As System.Windows.Forms.ListView, nomeitem As String) As String
       Dim i As Integer
       For i = 0 To listadadosdaempresa.Items.Count - 1
           If UCase(listadadosdaempresa.Items(i).SubItems(1).Text) = UCase(nomeitem) Then
               Return listadadosdaempresa.Items(i).SubItems(2).Text
           End If
       Next
       Return ""
   End Function

   ''' <summary>
   ''' Returns True only when the HTTP call succeeded; the caller's ListView is cleared first and
   ''' then filled with one row per top-level JSON property.
   ''' </summary>
   Function ConsultaeretornadadosCNPJ(CNPJ As String, ByVal listadados As ListView) As Boolean
       listadados.Items.Clear()
       Dim CNPJstring As String
       CNPJstring = CNPJ
       ' Strips the usual CNPJ punctuation, so "12.345.678/0001-90" is sent as "12345678000190".
       CNPJstring = CNPJstring.Replace(".", "")
       CNPJstring = CNPJstring.Replace("-", "")
       CNPJstring = CNPJstring.Replace("/", "")
       CNPJstring = CNPJstring.Replace("\", "")
       CNPJstring = CNPJstring.Trim

       Dim strresultado As String
       strresultado = ""
       Dim Request = CType(WebRequest.Create("https://www.receitaws.com.br/v1/cnpj/" & CNPJstring), HttpWebRequest)

       Try
           Dim resstatus As HttpWebResponse = CType(Request.GetResponse, HttpWebResponse)
           Dim exibirstring As Stream = resstatus.GetResponseStream
           Dim CultureCSDB As New CultureInfo("pt-BR")
           Dim Encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
           Dim objReadStream = New StreamReader(exibirstring, Encode)
           ' The whole body is read until the end of the stream.
           strresultado = objReadStream.ReadToEnd
           resstatus.Close()
       Catch ex As Exception
           Dim mensagem As String
           mensagem = Err.Description
           LblmensagemCNPJ.Visible = True
           If InStr(mensagem, "429") > 0 Then
               mensagem = "Próxima tentativa em menos de 1 Minuto!" & vbCr & "Aguarde..."
               tempoconta = 59
               Tempocontador.Enabled = True
               Lbltempocontador.Visible = True
               LblmensagemCNPJ.Visible = False

           End If

           MsgBox(Mid(mensagem, 1, 100), vbInformation, nomeaplicativo)
           ConsultaeretornadadosCNPJ = False
           Exit Function

       End Try
       ' Only the top-level properties are listed; a nested object or array comes out as its JSON
       ' text through ToString.
       Dim ListaJson As List(Of Newtonsoft.Json.Linq.JToken) = Newtonsoft.Json.Linq.JObject.Parse(strresultado).Children.ToList()
       Dim i As Integer
       For Each item As Newtonsoft.Json.Linq.JProperty In ListaJson
           item.CreateReader()
           Dim xlistview As New ListViewItem
           ' The first column is a running index starting at 0, so rows keep the order of the
           ' properties in the reply.
           xlistview.Text = i
           i = i + 1
           xlistview.SubItems.Add(item.Name)
           Dim VALOR As String
           VALOR = item.Value.ToString()
           xlistview.SubItems.Add(VALOR)
           listadados.Items.Add(xlistview)
       Next

       Return True
   End Function

   ''' <summary>
   ''' Unchecking clears the box only while it still holds "ISENTO", so a number typed by the user
   ''' survives toggling.
   ''' </summary>
   Private Sub ChkIsento_CheckedChanged(sender As Object, e As EventArgs) Handles ChkIsento.CheckedChanged
       If ChkIsento.Checked Then
           txtie.Text = "ISENTO"
       Else
           If txtie.Text = "ISENTO" Then
               txtie.Text = ""
           End If

           txtie.Focus()
           txtie.ReadOnly = False
       End If
   End Sub

   Private Sub TxtCNPJ_GotFocus(sender As Object, e As EventArgs) Handles TxtCNPJ.GotFocus
       ' Makes Enter in the CNPJ box run the lookup.
       AcceptButton = CmdConsultar
   End Sub

   ''' <summary>
   ''' Shows the current value before decrementing, so the label runs from 59 down to 1; on the tick
   ''' that reaches 0 the timer stops and the label hides.
   ''' </summary>
   Private Sub Tempocontador_Tick(sender As Object, e As EventArgs) Handles Tempocontador.Tick
       Lbltempocontador.Text = "Aguarde " & Format(tempoconta, "0# Segundos...")
       tempoconta -= 1
       If tempoconta <= 0 Then
           tempoconta = 59
           Lbltempocontador.Visible = False
           Tempocontador.Enabled = False
           Exit Sub
       End If
   End Sub

   Private Sub Lbltempocontador_Click(sender As Object, e As EventArgs) Handles Lbltempocontador.Click

   End Sub

   ''' <summary>
   ''' Every check runs before the single exit, so all missing fields are flagged at once instead of
   ''' one per click.
   ''' </summary>
   Private Sub CMDCOntinuaativacao_Click(sender As Object, e As EventArgs) Handles CMDCOntinuaativacao.Click
       Dim errepasso As Boolean
       errepasso = False
       epErro.Clear()
       ' An empty trade name takes the legal name, so the stored record always has one when the
       ' legal name is filled.
       If txtfantasia.Text.Trim = "" Then
           txtfantasia.Text = txtrazaosocial.Text
       End If
       If Not Chkconcordatermos.Checked Then
           epErro.SetError(Chkconcordatermos, "Para continuar você deve concordar com os termos. Caso não corcorde favor cancelar a instalação.")
           errepasso = True
       End If
       If txtemail.Text.Trim = "" Then
           epErro.SetError(txtemail, "Obrigatório Inserir E-mail")
           errepasso = True
       End If
       ' The punctuation is removed only for the emptiness test; the text itself is left as typed.
       If TxtCNPJ.Text.Replace(".", "").Replace(",", "").Replace("/", "").Replace("\", "").Trim = "" Then
           epErro.SetError(TxtCNPJ, "Obrigatório Inserir CNPJ")
           errepasso = True
       End If
       If txttel3.Text.Replace(".", "").Replace("-", "").Replace("(", "").Replace(")", "").Trim = "" Then
           epErro.SetError(txttel3, "Obrigatório Inserir NÚMERO DO WHATTSAPP")
           errepasso = True
       End If
       If txtrazaosocial.Text.Trim = "" Then
           epErro.SetError(txtrazaosocial, "Obrigatório Inserir RAZÃO SOCIAL")
           errepasso = True
       End If
       If txtresponsavel.Text.Trim = "" Then
           epErro.SetError(txtresponsavel, "Obrigatório Inserir SEU NOME")
           errepasso = True
       End If
       If errepasso Then
           Exit Sub
       End If
       Enviaemailcontinuaativacao()

   End Sub
   ''' <summary>
   ''' Generates a fresh code on every call, including resends, and shows the second page only when
   ''' the sending helper reports success.
   ''' </summary>
   Private Sub Enviaemailcontinuaativacao()
       Dim assuntoemail As String
       assuntoemail = "ATIVAÇÃO DO " & UCase(nomeaplicativo)
       Dim emaildestino As String
       emaildestino = txtemail.Text
       Linkemaildaempresa.Text = emaildestino
       ' Static keeps one generator for every call on this form.
       Static aleatorio As New System.Security.Cryptography.RNGCryptoServiceProvider
       Dim bytesaleatorios(3) As Byte
       aleatorio.GetBytes(bytesaleatorios)
       ' A UInt32 modulo 88888 lies in 0 to 88887, so the code runs from 11111 to 99998; a random
       ' 100000 gives 11112 and the code "22223".
       codigogeradoativacao = CStr(11111 + CInt(BitConverter.ToUInt32(bytesaleatorios, 0) Mod 88888UI))
       Linkerroativacao.Visible = False
       Dim mensagem As String
       Dim envio As String
       mensagem = "<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf & "<body>" & "Caro(a) " & WebUtility.HtmlEncode(txtresponsavel.Text) & " , <br> " & vbCrLf
       mensagem = mensagem & "Segue abaixo código para ativação da plataforma " & nomeaplicativo & " desenvolvida pela Carbon Services. <br>" & vbCrLf
       mensagem = mensagem & "<font size=""4"" color=""gray"">SEU C&Oacute;DIGO:" & codigogeradoativacao & "</font><br><br>"

       envio = FuncoesPrincipais.Utilitarios.EnviarEmailSMTPNAORESPONDA(assuntoemail, mensagem, emaildestino, True)
       ' The helper's reply starts with "1" on success; otherwise the text from its fifth
       ' character on is shown as the error.
       If Mid(envio, 1, 1) = "1" Then
           FramePagina01.Visible = False
           Framecontinua02.Visible = True
           Txtcodigoconfirma.Focus()
       Else
           Linkerroativacao.Visible = True
           MsgBox(Mid(envio, 5), vbInformation, nomeaplicativo)
       End If
   End Sub

   Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Linkerroativacao.LinkClicked

   End Sub
   'RECEBE O CLIQUE DO LINKLABEL
   Private Sub Linkemaildaempresa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Linkemaildaempresa.LinkClicked
       ' Resending makes a new code, so only the code from the most recent email will be accepted.
       Dim resp As Int32
       resp = MsgBox("Deseja reenviar o e-mail de ativação?", vbYesNo + vbQuestion, nomeaplicativo)
       If resp = vbYes Then

           Enviaemailcontinuaativacao()
       End If

   End Sub

   ''' <summary>
   ''' On a matching code it saves the client and then activates either an existing base or a newly
   ''' claimed one; on a wrong code it spends one attempt.
   ''' </summary>
   Private Sub CMdconcluir_Click(sender As Object, e As EventArgs) Handles CMdconcluir.Click
       If Txtcodigoconfirma.Text = codigogeradoativacao Then
           IniciaCarbonCarregando(CarbonCarregando1, "Consultando Servidor..." & vbCr & "Aguarde...", 0, 0)
           CarbonCarregando1.Visible = True
           DoEvents()
           CMdconcluir.Enabled = False
           CmdVoltar.Enabled = False
           Linkemaildaempresa.Enabled = False
           Dim classeDadosClientes As New Dadosclientes
           Dim cnpjtratado As String
           Dim LISTADADOS As New List(Of String)
           ' The same "0"-prefixed, unstripped CNPJ text is used for the lookup, the stored record
           ' and the base checks, so all three must agree on this form.
           cnpjtratado = "0" & TxtCNPJ.Text

           LISTADADOS = classeDadosClientes.Retornadadosclientesviacnpj(cnpjtratado, tipobasedados, StrConexaoclientesuso)
           Dim resultadoConexao As String = ""

           Dim objdadosclientes As New Dadosclientes.clientesObj
           objdadosclientes.datacadastro = Format(Now, "dd/MM/yyyy")
           objdadosclientes.razaosocial = txtrazaosocial.Text
           objdadosclientes.fantasia = txtfantasia.Text
           objdadosclientes.logradouro = txtlogradouro.Text
           objdadosclientes.municipio = txtmunicipio.Text
           objdadosclientes.cep = txtcep.Text
           objdadosclientes.bairro = txtbairro.Text
           objdadosclientes.estado = comboestado.Text
           objdadosclientes.tel = txttelefone.Text
           objdadosclientes.tel3 = txttel3.Text
           objdadosclientes.responsavel = txtresponsavel.Text
           objdadosclientes.ie = txtie.Text
           objdadosclientes.numero = txtnumero.Text
           objdadosclientes.complemento = txtcomplemento.Text
           objdadosclientes.email = txtemail.Text
           objdadosclientes.cnpj = cnpjtratado
           objdadosclientes.email1 = lblemail2.Text
           objdadosclientes.tipopessoa = True
           ' The first list item is a status or the client code: "NAOENCONTRADO" inserts with the
           ' highest code plus one, "ERRO" shows items 1 and 2 and stops, and anything else is
           ' taken as the existing code to update.
           Select Case LISTADADOS(0)
               Case "NAOENCONTRADO"
                   objdadosclientes.codigo = classeDadosClientes.RetornaMaiorcodigoCadastradoClientes(tipobasedados, StrConexaoclientesuso) + 1
                   resultadoConexao = classeDadosClientes.Gravarclientes(objdadosclientes, tipobasedados, StrConexaoclientesuso)
               Case "ERRO"
                   MsgBox("ERRO " & LISTADADOS(1) & " - " & LISTADADOS(2) & vbCr & "Verifique sua conexão e Tente Novamente!", vbInformation, nomeaplicativo)
                   CMdconcluir.Enabled = True
                   CmdVoltar.Enabled = True
                   Exit Sub
               Case Else
                   Dim codigo As String
                   codigo = LISTADADOS(0)
                   objdadosclientes.codigo = codigo
                   resultadoConexao = classeDadosClientes.Atualizarclientes(objdadosclientes, tipobasedados, StrConexaoclientesuso)


           End Select


           ' Saving reports "1" on success; any other text is shown as the reason and the buttons
           ' come back for a retry.
           If resultadoConexao = "1" Then
               ' A CNPJ that already has a usage record skips the base claim and is activated on
               ' its stored connection.
               If classebuscabasesdedados.Verificasecnpjclientesusoexiste(cnpjtratado, StrConexaoclientesuso) Then
                   'ATIVAR CIENTE JÁ CADASTRADO
                   Dim strconexaoclientecarbondados As String = FuncoesPrincipais.Utilitarios.RetornaStrConexaobasenova(cnpjtratado, tipobasedados, StrConexaoclientesuso)
                   FuncoesPrincipais.AtivarsistemaNovoCNPJ(TxtCNPJ.Text, lblrazaosocial.Text, strconexaoclientecarbondados, False, CarbonCarregando1, Me.Height, Me.Width)
                   CMdconcluir.Enabled = True
                   CmdVoltar.Enabled = True
                   Exit Sub
               Else
                   Dim codigobasevaziaABRIR As String = classebuscabasesdedados.Retornamenorcodigobasevazia(tipobasedados, StrConexaoclientesuso)
                   Dim totalbasevaziarestante As Integer = classebuscabasesdedados.Retornatotalrestantebasevazia(tipobasedados, StrConexaoclientesuso)
                   ' The access type stays "0" when the platform text matches none of the cases
                   ' below.
                   Dim tipoacesso As String = "0"
                   Select Case Comboplataforma.Text
                       Case "Ponto Digital"
                           tipoacesso = "2"
                       Case "Carbon Club"
                           tipoacesso = "7"
                       Case "Nota na Nuvem"
                           tipoacesso = "6"
                       Case "Agenda Online"
                           tipoacesso = "27"
                       Case "Ponto Digital X"
                           tipoacesso = "28"

                   End Select
                   ' With no free base the status label turns red and the notification flags the
                   ' shortage; no base is configured and the buttons stay disabled.
                   If codigobasevaziaABRIR = "" Then
                       Lblstatus.Text = "Sem Bases de Dados Disponíveis(MySQL) ! Contate nosso Suporte: contato@fornecedor.example"
                       Enviaemailbaseconcluida(codigobasevaziaABRIR, objdadosclientes.codigo, totalbasevaziarestante)
                       Lblstatus.ForeColor = Color.Red
                   Else
                       Lblstatus.Text = "Base Disponível! (" & codigobasevaziaABRIR & ")"
                       Dim alterou As Boolean
                       'ALTERA CLIENTE USO GRAVANDO OS DADOS DE IDENTIFICAÇÃO 
                       alterou = classebuscabasesdedados.ALteraClienteUSo(codigobasevaziaABRIR, Format(Now, "dd/MM/yyy"), cnpjtratado, tipoacesso, txtrazaosocial.Text, StrConexaoclientesuso, 3)
                       If alterou Then
                           Enviaemailbaseconcluida(codigobasevaziaABRIR, objdadosclientes.codigo, totalbasevaziarestante)
                           Enviaemailboasvindas(Linkemaildaempresa.Text)

                           Lblstatus.Text = "Aguarde..."
                           LBLINFO.Visible = False
                           Txtcodigoconfirma.Visible = False
                           CarbonCarregando1.Text = "Gerando Base de dados" & vbCr & "Aguarde..."
                           CarbonCarregando1.Visible = True
                           DoEvents()
                           ' Tables and first users are created before the connection string is
                           ' read, so activation runs against a base that has been set up.
                           FuncoesPrincipais.Utilitarios.ConfigurarTabelaseUsuariosIniciais(cnpjtratado, txtrazaosocial.Text, txtresponsavel.Text, tipobasedados, StrConexaoclientesuso)
                           CarbonCarregando1.Visible = False
                           Lblstatus.Text = "Ativando Sistema..."
                           Dim strconexaoclientecarbondados As String = FuncoesPrincipais.Utilitarios.RetornaStrConexaobasenova(cnpjtratado, tipobasedados, StrConexaoclientesuso)
                           DoEvents()
                           ' The application restarts only when activation returns the text
                           ' "True"; otherwise just the back button is re-enabled.
                           If FuncoesPrincipais.AtivarsistemaNovoCNPJ(TxtCNPJ.Text, lblrazaosocial.Text, strconexaoclientecarbondados, False, CarbonCarregando1, Me.Height, Me.Width) = "True" Then
                               Application.Restart()
                               CMdconcluir.Enabled = True
                           End If

                           CmdVoltar.Enabled = True
                       End If
                   End If
               End If

           Else
               CMdconcluir.Enabled = True
               CmdVoltar.Enabled = True
               MsgBox(resultadoConexao & vbCr & "Operação Cancelada!", vbExclamation + vbOKOnly, nomeaplicativo)

           End If
       Else
           ' Attempts start at 3, so the third wrong code shows the closing message and exits
           ' without showing a remaining count.
           tentativas -= 1
           If tentativas = 0 Then
               MsgBox("Número de Tentativas Esgotado!" & vbCr & "O sistema será fechado!", vbExclamation + vbOKOnly, nomeaplicativo)
               Application.Exit()
           End If
           CMdconcluir.Enabled = True
           CmdVoltar.Enabled = True
           MsgBox("Você possui " & tentativas & " Tentativas!", vbInformation + vbOKOnly, nomeaplicativo)
       End If
       CarbonCarregando1.Visible = False
   End Sub
   ''' <summary>
   ''' Builds the internal notice of a new trial with the form's client fields HTML-encoded; the
   ''' send result is not acted on either way.
   ''' </summary>
   Private Sub Enviaemailbaseconcluida(codigobasevazia As String, codigocadastrado As String, totalbasesfalta As Integer)
       Dim MENSAGEM As String
       MENSAGEM = "INICIO DE TESTE DE CLIENTE - CADASTRO DE CLIENTE VIA APLICATIVO DESKTOP<br>"
       MENSAGEM = MENSAGEM & "Plataforma:" & WebUtility.HtmlEncode(Comboplataforma.Text) & "<br>"
       If codigobasevazia = "" Then
           MENSAGEM = MENSAGEM & " ATENÇÃO: NÃO HÁ BASES DE DADOS DISPONÍVEIS (MYSQL) : REQUER CRIAÇÃO DE NOVAS BASES!"
       End If
       ' One is subtracted for the base just claimed, when one was, and "0#" pads to two digits,
       ' so 5 remaining shows "04".
       MENSAGEM = MENSAGEM & "Total de Bases Abertas Restantes: " & Format(If(codigobasevazia = "", totalbasesfalta, totalbasesfalta - 1), "0#") & "<br>"
       MENSAGEM = MENSAGEM & "DADOS DO CLIENTE:<br>"
       MENSAGEM = MENSAGEM & WebUtility.HtmlEncode(txtrazaosocial.Text) & "<br>"
       MENSAGEM = MENSAGEM & "Responsável:" & WebUtility.HtmlEncode(txtresponsavel.Text) & "<br>"
       MENSAGEM = MENSAGEM & WebUtility.HtmlEncode(TxtCNPJ.Text) & "<br>"
       MENSAGEM = MENSAGEM & "PESSOA JURÍDICA<br>"
       MENSAGEM = MENSAGEM & "CEP: " & WebUtility.HtmlEncode(txtcep.Text) & "<br>"
       MENSAGEM = MENSAGEM & WebUtility.HtmlEncode(txtlogradouro.Text) & "<br>"
       MENSAGEM = MENSAGEM & "n°" & WebUtility.HtmlEncode(txtnumero.Text & txtcomplemento.Text) & "<br>"
       MENSAGEM = MENSAGEM & "Telefone: " & WebUtility.HtmlEncode(txttelefone.Text) & "<br>"
       Dim telwhatts As String = txttel3.Text
       Dim linkenvioacessowhattsapp As String
       ' Punctuation and spaces are removed from the WhatsApp number, which is then escaped for
       ' the URL and encoded for the HTML attribute; "(11) 9999-0000" becomes "1199990000" after
       ' the prefix.
       linkenvioacessowhattsapp = "<a href=""https://api.whatsapp.com/send?phone=55" & WebUtility.HtmlEncode(Uri.EscapeDataString(telwhatts.Replace("-", "").Replace(" ", "").Replace("(", "").Replace(")", "").Replace(".", "").Trim)) & "&text=Ol%C3%A1!%20Somos%20a%20Carbon%20System%20Softwares"">Enviar Mensagem no WhatsApp</a>"
       MENSAGEM = MENSAGEM & "Whatsapp: " & WebUtility.HtmlEncode(telwhatts) & "<br>" & linkenvioacessowhattsapp & "<br>"
       MENSAGEM = MENSAGEM & "E-mail:" & WebUtility.HtmlEncode(txtemail.Text) & "<br>"
       MENSAGEM = MENSAGEM & "Código Interno de Cadastro: " & codigocadastrado & "<br>"
       ' The version text is read from another form's label, so that form's default instance is
       ' touched here.
       MENSAGEM = MENSAGEM & "Versão da Plataforma: " & nomeaplicativo & "  " & FrmSobre.lblversao.Text & "<br>"
       Dim ipcliente As String = FuncoesPrincipais.Utilitarios.GetIpRemoto()
       Dim assuntoenvio As String = "INICIO DE TESTE DE CLIENTE"
       Dim resultadoenvionaoresponda As String
       resultadoenvionaoresponda = FuncoesPrincipais.Utilitarios.EnviarEmailSMTPNAORESPONDA(assuntoenvio, MENSAGEM & "<br>" & "IP = " & ipcliente, "cadastro@fornecedor.example", True)
       If Mid(resultadoenvionaoresponda, 1, 1) = "1" Then
           Exit Sub
       Else
           Exit Sub
       End If

   End Sub
   ''' <summary>
   ''' Sends the welcome message to the given address with the responsible person's name encoded; as
   ''' above, the send result changes nothing.
   ''' </summary>
   Private Sub Enviaemailboasvindas(emailcliente As String)
       Dim MENSAGEM As String
       MENSAGEM = "Prezado(a)" & " " & WebUtility.HtmlEncode(txtresponsavel.Text) & ",<br>"
       MENSAGEM = MENSAGEM & "Foram iniciados testes em um de nossos sistemas,  o ""Ponto Digital X"". Sendo este um aplicativo para Controle de Ponto, com recursos de biometria e base de dados em Nuvem.<br>"
       MENSAGEM = MENSAGEM & " Gostariamos de saber se precisa de alguma ajuda ou suporte para utilização ?<br>"
       MENSAGEM = MENSAGEM & "Site oficial da plataforma: https://www.fornecedor.example/pontodigital/index.aspx <br>"
       MENSAGEM = MENSAGEM & "Estamos disponíveis no WHATSAPP: (00) 0000-0000 ou adicione o usuário: ""usuario_suporte"" em seu SKYPE.<br><br>"
       MENSAGEM = MENSAGEM & "Gratos pela confiança e escolha, <br>"
       MENSAGEM = MENSAGEM & "       Equipe Carbon System e Services<br><br><br>"
       MENSAGEM = MENSAGEM & "<br>"
       MENSAGEM = MENSAGEM & "CNPJ.: 00.000.000/0000-00 <br>"
       MENSAGEM = MENSAGEM & "Telefone:(00) 0000-0000 <br>"
       MENSAGEM = MENSAGEM & "e-mail: contato@fornecedor.example<br>"
       MENSAGEM = MENSAGEM & "site: https://www.fornecedor.example<br>"
       Dim ipcliente As String = FuncoesPrincipais.Utilitarios.GetIpRemoto()
       Dim assuntoenvio As String = "BEM VINDO À CARBON SYSTEM"
       Dim resultadoenvionaoresponda As String

       resultadoenvionaoresponda = FuncoesPrincipais.Utilitarios.EnviarEmailSMTPNAORESPONDA(assuntoenvio, MENSAGEM & "<br>" & "IP = " & ipcliente, emailcliente, True)
       If Mid(resultadoenvionaoresponda, 1, 1) = "1" Then
           Exit Sub
       Else
           Exit Sub
       End If

   End Sub

   ''' <summary>
   ''' Going back keeps the last code valid until the next send replaces it.
   ''' </summary>
   Private Sub CmdVoltar_Click(sender As Object, e As EventArgs) Handles CmdVoltar.Click
       FramePagina01.Visible = True
       Framecontinua02.Visible = False
       txtemail.Focus()
   End Sub

   Private Sub txtemail_GotFocus(sender As Object, e As EventArgs) Handles txtemail.GotFocus
       Call Selecionatudo(txtemail)
   End Sub

   ''' <summary>
   ''' Each option is tested on its own and opens its payment page in the default browser; with none
   ''' checked nothing happens.
   ''' </summary>
   Private Sub CMDGerapagamentoAgendamento_Click(sender As Object, e As EventArgs) Handles CMDGerapagamentoAgendamento.Click

       If Optpacoteagendamento0.Checked = True Then
           Process.Start("https://pag.ae/7WiUmJeM3")
       End If

       If Optpacoteagendamento1.Checked = True Then
           Process.Start("https://pag.ae/7WiUo51G4")
       End If

       If Optpacoteagendamento2.Checked = True Then
           Process.Start("https://pag.ae/7WiUph47K")
       End If

       If Optpacoteagendamento3.Checked = True Then
           Process.Start("https://pag.ae/7WiUq3EXa")
       End If

   End Sub

   Private Sub PicLogoEmpresa_Click(sender As Object, e As EventArgs) Handles PicLogoEmpresa.Click

   End Sub

   ''' <summary>
   ''' Fills the contact fields with fixed values and unlocks the platform choice.
   ''' </summary>
   Private Sub PicLogoEmpresa_DoubleClick(sender As Object, e As EventArgs) Handles PicLogoEmpresa.DoubleClick
       Comboplataforma.Enabled = True
       txtresponsavel.Text = "Responsável"
       txttel3.Text = "22222222222"
       txtemail.Text = "teste@fornecedor.example"
       Exit Sub
   End Sub

   Private Sub FrmAtivarUso_Load(sender As Object, e As EventArgs) Handles MyBase.Load

   End Sub

   ''' <summary>
   ''' Builds a billing request from the stored client record, the company record and the chosen
   ''' plan, and mails it to two internal addresses.
   ''' </summary>
   Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Cmdsolicitaboleto.Click
       'IMPLANTAÇÃO DO PONTO DIGITAL 2 EMAIL SOLICITAÇÃO DE BOLETOS DE ASSINATURA

       Dim MENSAGEM As String
       Dim assuntoemail As String
       Dim relponto As String


       MENSAGEM = "Mensagem: SOLICITAÇÃO DE BOLETO ASSINATURA<br>"

       assuntoemail = "SOLICITAÇÃO DE BOLETO ASSINATURA - " & FuncoesGerais.ConexaoClienteCNPJ
       relponto = "CNPJ/CPF CLIENTE: " & FuncoesGerais.ConexaoClienteCNPJ
       Dim classeDadosClientes As New Dadosclientes
       Dim cnpjcliente As String
       Dim LISTADADOS As New List(Of String)
       ' The same "0" prefix used when the record was saved in CMdconcluir_Click is needed for the
       ' lookup to find it.
       cnpjcliente = "0" & FuncoesGerais.ConexaoClienteCNPJ

       LISTADADOS = classeDadosClientes.Retornadadosclientesviacnpjcompleto(cnpjcliente, tipobasedados, StrConexaoclientesuso)
       ' Fields are added only when the full record came back; the indexes are fixed positions in
       ' the list that the data class returns.
       If LISTADADOS.Count > 4 Then
           relponto = relponto & "<br> DADOS DE CADASTRO PARA TESTE - CÓDIGO INTERNO: " & WebUtility.HtmlEncode(LISTADADOS(0))
           relponto = relponto & "<br> TELEFONE: " & WebUtility.HtmlEncode(LISTADADOS(30))
           relponto = relponto & "<br> RAZÃO SOCIAL: " & WebUtility.HtmlEncode(LISTADADOS(2))
           relponto = relponto & "<br> EMAIL: " & WebUtility.HtmlEncode(LISTADADOS(33))
           relponto = relponto & "<br> RESPONSAVEL: " & WebUtility.HtmlEncode(LISTADADOS(9))
           relponto = relponto & "<br> INSCRIÇÃO ESTADUAL: " & WebUtility.HtmlEncode(LISTADADOS(6))
           relponto = relponto & "<br> CEP: " & WebUtility.HtmlEncode(LISTADADOS(11))
           relponto = relponto & "<br> MUNICIPIO: " & WebUtility.HtmlEncode(LISTADADOS(17) & "-" & Mid(LISTADADOS(12), 1, 2))
       End If

       ' The cached company list is fetched again only while it holds fewer than 4 entries, so a
       ' failed fetch is retried on the next click.
       If LISTADADOSempresas.Count < 4 Then
           LISTADADOSempresas = classebuscaempresas.Retornadadosempresas("1", tipobasedados, ConexaoClienteCrypt)
       End If


       If LISTADADOSempresas.Count > 4 Then
           relponto = relponto & "<br> <br> CADASTRO INTERNO DE EMPRESA DO CLIENTE"
           relponto = relponto & "<br> RAZÃO SOCIAL: " & WebUtility.HtmlEncode(LISTADADOSempresas(1))
           relponto = relponto & "<br> TELEFONE: " & WebUtility.HtmlEncode(LISTADADOSempresas(30))
           relponto = relponto & "<br> EMAIL: " & WebUtility.HtmlEncode(LISTADADOSempresas(33))
           relponto = relponto & "<br> RESPONSAVEL: " & WebUtility.HtmlEncode(LISTADADOSempresas(9))

       End If
       Dim totaldefuncionarios = "APLICATIVO:" & nomeaplicativo & "<br>" & "TOTAL FUNCIONÁRIOS CADASTRADOS: " & Lbltotalfunccad.Text

       ' With the limited plans hidden, the price per employee and the total set by
       ' JanelaAssinaturaPontoDigitalX are sent; otherwise every checked option adds its own line.
       If Frameplanoscomlimites.Visible = False Then
           totaldefuncionarios = totaldefuncionarios & "<br>" & "VALOR POR FUNCIONÁRIO: R$ " & lblvalorporfuncionario.Text
           totaldefuncionarios = totaldefuncionarios & "<br>" & "VALOR TOTAL: R$ " & lbltotal.Text

       Else
           If optopcaopontoate20.Checked = True Then
               totaldefuncionarios = totaldefuncionarios & "<br>" & "OPÇÃO ESCOLHIDA ATÉ 20 FUNCIONÁRIOS " & lBLopcaopontoate20.Text

           End If

           If optopcaopontoate50.Checked = True Then
               totaldefuncionarios = totaldefuncionarios & "<br>" & "OPÇÃO ESCOLHIDA ATÉ 50 FUNCIONÁRIOS " & lBLopcaopontoate50.Text

           End If

           If optopcaopontoate100.Checked = True Then
               totaldefuncionarios = totaldefuncionarios & "<br>" & "OPÇÃO ESCOLHIDA ATÉ 100 FUNCIONÁRIOS " & lBLopcaopontoate100.Text

           End If

           If optopcaopontoate1000.Checked = True Then
               totaldefuncionarios = totaldefuncionarios & "<br>" & "OPÇÃO ESCOLHIDA ATÉ 1000 FUNCIONÁRIOS " & lBLopcaopontoate1000.Text

           End If


       End If
       Dim resultadomensagemnaoresponda As String
       resultadomensagemnaoresponda = relponto & "<br></br>" & MENSAGEM & "<br>" & totaldefuncionarios & "<br></br>"
       ' The second address is mailed only when the first send succeeds, and the form closes only
       ' in that case, so a failure leaves it open for another try.
       If funcoesEnvioSMTP.EnviarEmailSMTPNAORESPONDA(assuntoemail, resultadomensagemnaoresponda, "contato@fornecedor.example", True, False, "") Then
           funcoesEnvioSMTP.EnviarEmailSMTPNAORESPONDA(assuntoemail, resultadomensagemnaoresponda, "financeiro@fornecedor.example", True, False, "")
           MsgBox("BOLETO SOLICITADO COM SUCESSO!" & vbCrLf & "AGUARDE, VERIFICANDO EM SUA CAIXA DE E-MAIL", vbInformation, nomeaplicativo)
           Me.Close()


       End If

   End Sub

   Private Sub Cmdcancelasolictacao_Click(sender As Object, e As EventArgs) Handles Cmdcancelasolictacao.Click
       ' Cancelling disables the enter button on the welcome form before closing.
       FrmBoasVindas.cmdentrar.Enabled = False
       Me.Close()
   End Sub

   ''' <summary>
   ''' Switches to the subscription page and prices it from a server parameter times the number of
   ''' registered employees, with a minimum of ten employees.
   ''' </summary>
   Sub JanelaAssinaturaPontoDigitalX()
       Dim classedadosfunc As New zalratec.Dadosfuncionarios
       FrameAtiva.Visible = False
       FrameassinapontoX.Visible = True
       Dim valportmetro As String
       valportmetro = Configuracoes.RetornaParametrosServidor(StrConexaoclientesuso, "12", False)

       Lbltotalfunccad.Text = classedadosfunc.retornatotalfuncionarioscadastrados(tipobasedados, ConexaoClienteCrypt)
       ' An empty or zero price leaves the boleto section hidden; a non-numeric value would make
       ' CDbl throw.
       If valportmetro <> "" AndAlso Not CDbl(valportmetro) = 0 Then
           Framesolicitarboleto.Visible = True
           lblvalorporfuncionario.Text = valportmetro
           ' Int drops any fraction of the count; a price of 5.00 with 7 employees gives 35.00,
           ' below the 50.00 minimum, so 50.00 is shown with the minimum-package label.
           lbltotal.Text = Format((CDbl(valportmetro) * Int(Lbltotalfunccad.Text)), "0.00")
           Dim valordopacotemimino As Double
           valordopacotemimino = CDbl(valportmetro) * Int(10)
           If CDbl(lbltotal.Text) < (valordopacotemimino) Then
               lbltotal.Text = Format(valordopacotemimino, "0.00")
               lblpacoteminimo.Visible = True
           End If
       End If


   End Sub

   Private Sub FramePagamentoatendimentoonline_Paint(sender As Object, e As PaintEventArgs) Handles FramePagamentoatendimentoonline.Paint

   End Sub

   Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Frameplanoscomlimites.Paint

   End Sub
   ''' <summary>
   ''' Loads the PIX image of the checked plan from a path relative to the working directory; with
   ''' no plan checked the previous image stays and the page still switches.
   ''' </summary>
   Private Sub CMDPIX_Click(sender As Object, e As EventArgs) Handles CMDPIX.Click
       If optopcaopontoate20.Checked Then
           PicPIX.Load("pix/pontoplanoA.png")
       End If
       If optopcaopontoate50.Checked Then
           PicPIX.Load("pix/pontoplanoB.png")
       End If
       If optopcaopontoate100.Checked Then
           PicPIX.Load("pix/pontoplanoC.png")
       End If
       If optopcaopontoate1000.Checked Then
           PicPIX.Load("pix/pontoplanoD.png")
       End If
       FrameassinapontoX.Visible = False
       FramePIX.Visible = True
   End Sub

   ''' <summary>
   ''' Returns to the subscription page and leaves the loaded PIX image in place.
   ''' </summary>
   Private Sub Cmdcancelapix_Click(sender As Object, e As EventArgs) Handles Cmdcancelapix.Click
       FrameassinapontoX.Visible = True
       FramePIX.Visible = False
   End Sub

End Class
