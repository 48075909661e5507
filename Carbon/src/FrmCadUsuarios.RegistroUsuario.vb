Partial Public Class FrmCadUsuarios
    Inherits System.Windows.Forms.Form

#Region "Variáveis de Classe"
#End Region

#Region "Novo Cadastro"
    ''' <summary>
    ''' Save, modify and the other toolbar buttons keep their logic in separate methods, so this
    ''' handler only starts a blank record.
    ''' </summary>
    Private Sub CmdNovo_Click(sender As Object, e As EventArgs) Handles CmdNovo.Click
        NovoCadastroUsuarios()
    End Sub
    ''' <summary>
    ''' The label text "Novo Registro" is not numeric, which later makes SalvarRegistrousuario take
    ''' its insert path instead of the update path. The fields are unlocked before Limpar clears
    ''' them.
    ''' </summary>
    Private Sub NovoCadastroUsuarios()
        lblcodigo.Text = "Novo Registro"
        DesTravarTxts(Me)

        txtnascimento.Text = ""
        txtcpf.Text = ""

        'ZERA PREENCHIMENTO DOS COMPONENTES
        Limpar(Me)

        ' The label is later read back as the record's datacadastro, so a new record is saved with
        ' today's date in this day/month/year text form, for example "05/03/2024".
        lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")
    End Sub
#End Region

#Region "Funções Principais"
    ''' <summary>
    ''' An empty code returns True without loading anything. Otherwise the service's list is either
    ''' a short status reply or a full record that Preenchedadosusuarios spreads over the form.
    ''' </summary>
    Function Carregadadosusuario(codigoaverificar As String) As Boolean
        If codigoaverificar = "" Then Return True
        Dim listadadosusuario As New List(Of String)

        listadadosusuario = classebuscausuarios.Retornadadosusuario(codigoaverificar,
                                                        tipobasedados, ConexaoClienteCrypt)
        ' A list of three items or fewer is treated as a status reply whose first item is a tag.
        ' "ERRO" carries details in items 1 and 2, and "NAOENCONTRADO" carries the code in item 1.
        ' Any such reply returns False.
        If listadadosusuario.Count <= 3 Then
            Select Case listadadosusuario(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do Funcionário " & listadadosusuario(2) & " - " & listadadosusuario(1)

                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & listadadosusuario(1)
            End Select
            Return False
        End If

        ' Preenchedadosusuarios sets its own status text, and on success this line replaces it
        ' with the code-based message.
        If Preenchedadosusuarios(listadadosusuario) Then
            FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Usuário Carregado com Sucesso: " & listadadosusuario(1)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The list is read by position: code, name, registration date, access flag, birth date,
    ''' external code, CPF, then company code at index 7. The function returns True once it reaches
    ''' its end.
    ''' </summary>
    Private Function Preenchedadosusuarios(listadadosusuario As List(Of String)) As Boolean

        lblcodigo.Text = listadadosusuario(0)
        txtnome.Text = listadadosusuario(1)
        lbldatacadastro.Text = listadadosusuario(2)
        Dim acesso As String = listadadosusuario(3)
        ' "True", "1" and "-1" all count as active. Any other value, including an empty one,
        ' selects optativo1.
        If acesso = "True" Or acesso = "1" Or acesso = "-1" Then optativo0.Checked = True Else optativo1.Checked = True
        txtnascimento.Text = listadadosusuario(4)
        txtcodexterno.Text = listadadosusuario(5)
        txtcpf.Text = listadadosusuario(6)


        Dim empresa As String = listadadosusuario(7)
        Framedadosusuarios.Visible = True
        ' A non-numeric or blank company code falls to the all-companies entry. A numeric code is
        ' shown as item 5 of the company record, then " - ", then the code. This is the same text
        ' that the save and delete code split at the hyphen.
        If empresa.Trim <> "" And IsNumeric(empresa.Trim) Then
            Dim strempresafunc As String = classebuscaempresas.Retornadadosempresas(empresa, tipobasedados, ConexaoClienteCrypt)(5) & " - " & empresa
            ' The combo may lack this entry, for example when the loaded company list differs.
            ' Adding it first lets the Text assignment show it.
            If Verificaseempresaexistenocombo(strempresafunc.Trim, ComboEmpresas) = False Then
                ComboEmpresas.Items.Add(strempresafunc)
            End If
            ComboEmpresas.Text = strempresafunc.Trim

            ' The frame is hidden only when all three hold: the logged user lacks permission 127,
            ' has a company that is neither blank nor "0", and that company differs from the
            ' record's.
            If verificaseusuariotempermissao(127) = False AndAlso (EmpresaUsuarioLogado.Trim <> "" And EmpresaUsuarioLogado.Trim <> "0") Then
                If EmpresaUsuarioLogado.Trim <> empresa.Trim Then Framedadosusuarios.Visible = False : FrmTelaPrincipal.StatusServidor.Text = "Dados Ocultados - Verifique Permissões de Acesso do Usuário Logado: " & CodigoUsuarioLogado & " - " & NomeUsuarioLogado
            End If
        Else
            ComboEmpresas.Text = "PERMITIDO(A) CONTROLAR TODAS AS EMPRESAS"
        End If
        ' A loaded record is locked, so editing needs the save or modify path to unlock it again.
        TravarTxts(Me)

        If Framedadosusuarios.Visible = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Usuário Carregado com Sucesso! (Dados Não disponíveis) Usuário Logado: " & CodigoUsuarioLogado
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Usuário Carregado com Sucesso! (" & txtnome.Text & ")"
        End If

        ' The value 9 matches the one used by the photo capture, delete and reload calls for this
        ' form.
        PreencheFotoJanela(lblcodigo.Text, picfoto, 9, True)
        Me.Text = "Cadastro de Usuários - " & txtnome.Text
        Lblstatus.Text = "Somente Leitura"
        Return True
    End Function
    Private Function Verificaseempresaexistenocombo(strempresafunc As String,
                                                     combo As ComboBox) As Boolean
        ' The comparison trims both sides, so spacing differences do not create duplicate combo
        ' entries.
        For cont As Integer = 0 To combo.Items.Count - 1
            If combo.Items(cont).ToString.Trim = strempresafunc.Trim Then
                Verificaseempresaexistenocombo = True
                Exit Function
            End If
        Next
        Return False
    End Function

#End Region

#Region "Voltar Avançar Registros"

    Private Sub CmdVoltar_Click(sender As Object, e As EventArgs) Handles CmdVoltar.Click
        Dim codigoatual As String = lblcodigo.Text
        Dim guarda As String = codigoatual
        Dim lista As New List(Of String)

        ' The full list of stored codes is fetched on every click, and VoltarRegistro picks the
        ' neighbour of the current code. If it returns the same code, the start has been reached.
        codigoatual = VoltarRegistro(classebuscausuarios.Retornalistadecodigoscadastradosusuarios(
                                                tipobasedados, ConexaoClienteCrypt), codigoatual)

        Carregadadosusuario(Int(codigoatual))

        ' Carregadadosusuario has already written its status. This check overwrites it only when
        ' the code did not move.
        If guarda = codigoatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
        End If
    End Sub

    Private Sub CmdAvancar_Click(sender As Object, e As EventArgs) Handles CmdAvancar.Click
        Dim codigoatual As String = lblcodigo.Text
        Dim guarda As String = codigoatual
        Dim lista As New List(Of String)

        codigoatual = AvancarRegistro(classebuscausuarios.Retornalistadecodigoscadastradosusuarios(
                                                tipobasedados, ConexaoClienteCrypt), codigoatual)

        Carregadadosusuario(Int(codigoatual))

        ' When the code did not move, the end of the list has been reached.
        If guarda = codigoatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
        End If
    End Sub

#End Region

#Region "Localizar Registro"

    Private Sub CmdLocalizar_Click(sender As Object, e As EventArgs) Handles CmdLocalizar.Click
        FrmTelaPrincipal.ChamJanelaLocalizacao(3, Me, 0, False)
    End Sub


#End Region

#Region "Novo Usuario"

    Private Sub CmdSalvar_Click(sender As Object, e As EventArgs) Handles CmdSalvar.Click
        Call SalvarRegistrousuario(True)
    End Sub

    ''' <summary>
    ''' There are three paths. A non-numeric code inserts a new record. The "Modificando Registro"
    ''' state sends an update. Any other state only switches the form into edit mode and returns
    ''' True, so the first save click on a read-only record starts editing.
    ''' </summary>
    Private Function SalvarRegistrousuario(mensagem As Boolean) As Boolean

        Dim novousuario As New zalratec.Dadosusuarios.usuariosObj

        novousuario.datacadastro = lbldatacadastro.Text
        novousuario.nome = txtnome.Text.Trim
        novousuario.cpf = txtcpf.Text.Trim
        novousuario.nascimento = txtnascimento.Text.Trim
        If optativo0.Checked = True Then novousuario.ativo = True Else novousuario.ativo = False
        novousuario.codexterno = txtcodexterno.Text
        novousuario.cpf = txtcpf.Text
        Dim empresa As String = ""
        ' InStr finds the first hyphen. For "ACME - 12" it returns 6, and Mid from 8 gives "12".
        ' The all-companies entry has no hyphen, so it yields an empty company.
        Dim posicao As Integer = InStr(ComboEmpresas.Text, "-")
        If posicao > 0 Then
            empresa = Mid(ComboEmpresas.Text, posicao + 2)
        End If
        novousuario.expiracao = empresa
        novousuario.pass = txtpass.Text

        If IsNumeric(lblcodigo.Text) = False Then

            ' The new code is the highest stored code plus one, so a highest code of 41 gives 42.
            Dim codigo As Integer = classebuscausuarios.RetornaMaiorcodigoCadastradousuarios(tipobasedados, ConexaoClienteCrypt)
            codigo += 1
            ' A result below 1 skips the insert, and control falls through to the state check
            ' below.
            If codigo >= 1 Then
                novousuario.codigo = codigo
                novousuario.pass = zalratec.Criptografia.Crypto.Encrypt("123", "CHAVE_CRIPTOGRAFIA")
                Dim retorno As String = classebuscausuarios.Gravarusuario(novousuario,
                                                        tipobasedados, ConexaoClienteCrypt)
                ' A numeric reply means success. Anything else is treated as an error text and
                ' shown as the status.
                If IsNumeric(retorno) Then
                    Me.Text = "Cadastro de Usuários - " & txtnome.Text
                    ' lblcodigo must hold the new code before salvaconfiguracoesacesso runs,
                    ' because that method writes the permission rows under the code read from this
                    ' label.
                    lblcodigo.Text = codigo
                    salvaconfiguracoesacesso()
                    Lblstatus.Text = "Somente Leitura"
                    TravarTxts(Me)

                    If mensagem = True Then
                        MsgBox("Registro Gravado com Sucesso!" & Chr(13) & "Senha Inicial do Usuário: " & lblsenha.Text, vbInformation, nomeaplicativo)
                    End If
                    FrmTelaPrincipal.StatusServidor.Text = "Usuário Cadastrado com Sucesso!"

                    Return True
                Else 'ERRO
                    FrmTelaPrincipal.StatusServidor.Text = retorno
                    Return False
                End If
            End If

        End If

        ' The update reuses the code already on the label and locks the fields again only on
        ' success.
        If Lblstatus.Text = "Modificando Registro" Then  'Atualização
            novousuario.codigo = lblcodigo.Text
            Dim retorno As String = classebuscausuarios.Atualizarusuario(novousuario,
                                                        tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(retorno) Then                                           'Retornou 
                Me.Text = "Cadastro de Funcionários - " & txtnome.Text
                FrmTelaPrincipal.StatusServidor.Text = "Registro de Funcionário Alterado com Sucesso!"
                Lblstatus.Text = "Somente Leitura"

                TravarTxts(Me)

                Return True
            Else 'ERRO
                FrmTelaPrincipal.StatusServidor.Text = retorno

                Return False
            End If
        Else
            Lblstatus.Text = "Modificando Registro"


            DesTravarTxts(Me)

            Me.txtnome.Focus()
            Return True
        End If

    End Function


#End Region


#Region "Modificar Cadastro"
    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        modificaregistrousuarios()
    End Sub
#End Region

#Region "Excluir Registro"
    Private Sub CmdExcluir_Click(sender As Object, e As EventArgs) Handles CmdExcluir.Click

        ' Deletion needs permission 60. Without permission 127, the record's company must also
        ' equal the logged user's company.
        If verificaseusuariotempermissao(60) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Exit Sub
        End If

        Dim empresa As String = ""
        Dim posicao As Integer = InStr(ComboEmpresas.Text, "-")
        If posicao > 0 Then
            empresa = Mid(ComboEmpresas.Text, posicao + 2)
        End If
        ' The company is parsed the same way as in the save method. For the all-companies entry it
        ' is empty, so a user tied to a company cannot delete such a record without permission
        ' 127.
        If verificaseusuariotempermissao(127) = False AndAlso EmpresaUsuarioLogado <> empresa Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!" & Chr(13) & "EMPRESA PERMITIDA AO USUÁRIO NÃO É A MESMA DO REGISTRO ATUAL!", vbInformation, "ACESSO NEGADO!")
            Exit Sub
        End If


        ' The status is set before the question is asked and is restored if the user answers No or
        ' the delete fails.
        Lblstatus.Text = "Excluindo Registro"
        If (MsgBox("Deseja Realmente Excluir o Registro " & lblcodigo.Text & " ?" & Chr(13) & txtnome.Text, vbQuestion + vbYesNo, nomeaplicativo) = vbNo) Then
            Lblstatus.Text = "Somente Leitura"
            Exit Sub
        End If
        ' The user record is deleted before the photo. A failed record delete stops the handler
        ' before the photo is touched.
        If classebuscausuarios.Excluirusuario(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) = False Then 'ERRO
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Excluir o Registro... Verifique sua Conexão"
            Lblstatus.Text = "Somente Leitura"
            Exit Sub
        End If
        If classebuscafotos.Excluirfotos(9, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) Then
            FrmTelaPrincipal.StatusServidor.Text = "Foto e Registro Excluídos com Sucesso!"
            ' The form closes only when this call returns True.
            If FrmTelaPrincipal.JanelaCadastroUsuarios("") = True Then
                Me.Close()
            End If
        Else    'se não tinha foto retorna false
            FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"
            If FrmTelaPrincipal.JanelaCadastroUsuarios("") = True Then
                Me.Close()
            End If
        End If

    End Sub
#End Region

#Region "Sair / Fechar"
    Private Sub CmdFechar_Click(sender As Object, e As EventArgs) Handles CmdFechar.Click
        ' Only the editing state asks for confirmation. Read-only and other states close at once.
        If Lblstatus.Text = "Modificando Registro" Then
            If (MsgBox("Você está modificando um registro!" & Chr(13) & "Deseja sair mesmo assim?", vbQuestion + vbYesNo, nomeaplicativo)) = vbNo Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

#End Region

#Region "Ajustar Senhas"


    ''' <summary>
    ''' Permission 138 is required. The button toggles: the first click shows the password frame,
    ''' and the second click restores the read-only state and hides it.
    ''' </summary>
    Private Sub cmdajustarsenhapasso1_Click(sender As Object, e As EventArgs) Handles cmdajustarsenhapasso1.Click
        If verificaseusuariotempermissao(138) = False Then MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!") : Exit Sub
        If framesenha.Visible = False Then
            'PRIMEIRO PASSO AJUSTA PRIMEIRA SENHA
            framepermissoes.Visible = False
            framesenha.Visible = True
            txtpass.ReadOnly = False
            txtpass.Focus()
            Lblstatus.Text = "Alterando Senha"
        Else
            'FINALIZA DEIXANDO NOVAMENTE NORMAL
            voltaajustasenha(True)
            framesenha.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The status argument only enables or disables the three controls. The text boxes are locked
    ''' and the state is reset to "Somente Leitura" in either case.
    ''' </summary>
    Private Sub voltaajustasenha(status As Boolean)
        cmdajustarsenhapasso1.Enabled = status
        BarraFerramentas.Enabled = status
        cmdpermissoes.Enabled = status
        TravarTxts(Me)
        Lblstatus.Text = "Somente Leitura"
    End Sub
#End Region

End Class
