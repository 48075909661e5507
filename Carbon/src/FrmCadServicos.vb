' Windows form for browsing, creating, editing and deleting service records, with each record
' linked to a class ("turma") and to a set of shift checkboxes. Records arrive from Dadosservicos
' as a positional list of strings, which Preenchedadosservicos copies into the controls by index;
' SalvarRegistroservico gathers the controls back into a servicosObj and either inserts or updates
' it. The label lblstatus holds the form's mode, set through mudastatus (0 while viewing, 2 while
' editing, 3 while confirming a deletion), and saving reads it to decide between update and edit.
' Every outcome is reported through FrmTelaPrincipal.StatusServidor.
Imports zalratec
Public Class FrmCadServicos

#Region "Classes"

    ''' <summary>
    ''' Data access for services; all reads, inserts, updates and deletes on this form go through
    ''' this one instance.
    ''' </summary>
    Dim classebuscaservicos As New Dadosservicos
    Dim classebuscasubcadastros As New Dadossubcadastros
    Dim classeconfiguracoes As New Dadosconfiguracoes

    ''' <summary>
    ''' Used only to check and display the class code typed in txtcodex.
    ''' </summary>
    Dim classebuscaturma As New Dadosturmas

#End Region

    ''' <summary>
    ''' Asks the main form to open a service window with an empty code, which leaves a blank form.
    ''' </summary>
    Private Sub CmdNovo_Click(sender As Object, e As EventArgs) Handles CmdNovo.Click

        Call FrmTelaPrincipal.JanelaCarregadadosservico("")
    End Sub

    Private Sub CmdVoltar_Click(sender As Object, e As EventArgs) Handles CmdVoltar.Click

        Dim codatual As String
        codatual = lblcodigo.Text

        Dim verificacodatual As String
        ' The starting code is kept so the handler can tell afterwards whether navigation actually
        ' moved.
        verificacodatual = codatual

        Dim listaregistros As New List(Of String)

        listaregistros = classebuscaservicos.Retornalistadecodigoscadastradosservicos(tipobasedados, ConexaoClienteCrypt)

        ' A single non-numeric entry is a status reply rather than a code: "NAOENCONTRADO" means
        ' no records, and any other text is shown as an error. A single numeric entry is a real
        ' one-record list and falls through to navigation.
        If listaregistros.Count = 1 Then

            If IsNumeric(listaregistros(0)) = False Then

                If listaregistros(0) = "NAOENCONTRADO" Then

                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"

                    Exit Sub

                Else

                    FrmTelaPrincipal.StatusServidor.Text = listaregistros(0)

                    Exit Sub

                End If

            End If


        End If

        ' The code returned here is reloaded; when it equals the starting code nothing moved, and
        ' the form reports that it is at the first record.
        codatual = VoltarRegistro(listaregistros, codatual)

        Call Carregadadosservico(Int(codatual))

        If verificacodatual = codatual Then

            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"

        End If

    End Sub

    ''' <summary>
    ''' Returns True only when a record was loaded into the controls; an empty code returns True
    ''' without touching the form. A reply of three items or fewer is a status shape: item 0 is the
    ''' tag, and items 1 and 2 hold details such as the requested code or the error text. Any longer
    ''' reply is treated as a full record.
    ''' </summary>
    Function Carregadadosservico(codigoaverificar As String) As Boolean

        If codigoaverificar = "" Then Return True

        Dim listadadosservico As New List(Of String)

        listadadosservico = classebuscaservicos.Retornadadosservicos(codigoaverificar, tipobasedados, ConexaoClienteCrypt, False, False)

        If listadadosservico.Count <= 3 Then

            Select Case listadadosservico(0)

                Case "ERRO"

                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do Serviço" & listadadosservico(2) & " - " & listadadosservico(1)
                    Return False

                Case "NAOENCONTRADO"

                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & listadadosservico(1)
                    Return False

            End Select

            ' Any other short reply, whatever its tag, fails without writing a message.
            Return False

        Else

            If Preenchedadosservicos(listadadosservico) = True Then

                ' Replaces the success message that Preenchedadosservicos has already written,
                ' this time using item 2 of the reply.
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Serviço Carregado com Sucesso: " & listadadosservico(2)

                Return True


            Else

                Return False

            End If

        End If

    End Function

    ''' <summary>
    ''' Maps a full record by position, so it needs at least 22 entries (indices 0 to 21); the order
    ''' here must match the layout the data class returns. On success it shows the record's name in
    ''' the window title and puts the form back into viewing mode (status 0).
    ''' </summary>
    Private Function Preenchedadosservicos(listadadosservico As List(Of String)) As Boolean

        lblcodigo.Text = listadadosservico(0)

        lbldatacadastro.Text = listadadosservico(1)

        txtnome.Text = listadadosservico(2)

        txtvalor.Text = listadadosservico(3)

        txtcodigodebarras.Text = listadadosservico(4)

        ' The active flag may arrive as text or as a number, so "True", "1" and "-1" (the Visual
        ' Basic value for True) all mean active; any other value selects inactive.
        Select Case listadadosservico(5)

            Case "True", "1", "-1"

                optativo0.Checked = True

            Case Else

                optativo1.Checked = True

        End Select

        txtcodserv.Text = listadadosservico(6)
        txtcodex.Text = listadadosservico(7)
        txtmercosul.Text = listadadosservico(8)
        txtgenero.Text = listadadosservico(9)

        txtobs.Text = listadadosservico(10)

        ' Payment types 0 to 3 select a radio button; any other value leaves the buttons as they
        ' were.
        Select Case listadadosservico(11)


            Case "0"

                opttipopagamento0.Checked = True


            Case "1"

                opttipopagamento1.Checked = True

            Case "2"

                opttipopagamento2.Checked = True

            Case "3"
                opttipopagamento3.Checked = True


        End Select

        txtproposta.Rtf = listadadosservico(12)

        txtcontrato.Rtf = listadadosservico(13)

        txtdescricao.Text = listadadosservico(14)

        Dim codacesso As String
        codacesso = listadadosservico(15)

        ' An empty access code becomes 0, which matches no case in selecionachecksacesso, so all
        ' shift boxes end up cleared.
        If codacesso = "" Then codacesso = 0

        Call selecionachecksacesso(Convert.ToInt16(codacesso))

        txtsite.Text = listadadosservico(16)
        ' Items 17, 19 and 20 are stored as combo positions, not as text, so they depend on the
        ' combos already holding their items from the Load handler.
        combotributacao.SelectedIndex = CInt(listadadosservico(17))

        comboaliquota.Text = listadadosservico(18)
        comboiat.SelectedIndex = CInt(listadadosservico(19))
        comboippt.SelectedIndex = CInt(listadadosservico(20))
        txttipoitem.Text = listadadosservico(21)

        FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Serviço Carregado com Sucesso! (" & txtnome.Text & ")"

        Me.Text = "Cadastro de Serviços - " & txtnome.Text

        Call Carbon.mudastatus(lblstatus, 0)


        Return True


    End Function

    ''' <summary>
    ''' Works like the Back button, but steps forward; an unchanged code is reported as the last
    ''' record.
    ''' </summary>
    Private Sub CmdAvancar_Click(sender As Object, e As EventArgs) Handles CmdAvancar.Click

        Dim codatual As String
        codatual = lblcodigo.Text

        Dim verificacodatual As String

        verificacodatual = codatual

        Dim listaregistros As New List(Of String)

        listaregistros = classebuscaservicos.Retornalistadecodigoscadastradosservicos(tipobasedados, ConexaoClienteCrypt)

        If listaregistros.Count = 1 Then

            If IsNumeric(listaregistros(0)) = False Then

                If listaregistros(0) = "NAOENCONTRADO" Then

                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"

                    Exit Sub

                Else

                    FrmTelaPrincipal.StatusServidor.Text = listaregistros(0)

                    Exit Sub

                End If

            End If


        End If

        codatual = AvancarRegistro(listaregistros, codatual)

        Call Carregadadosservico(Int(codatual))

        If verificacodatual = codatual Then

            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"

        End If

    End Sub

    Private Sub CmdLocalizar_Click(sender As Object, e As EventArgs) Handles CmdLocalizar.Click

        Call FrmTelaPrincipal.ChamJanelaLocalizacao(4, Me, 0, False)

    End Sub

    Private Sub CmdSalvar_Click(sender As Object, e As EventArgs) Handles CmdSalvar.Click

        Call SalvarRegistroservico()

    End Sub
    ''' <summary>
    ''' Has three outcomes. A non-numeric code means an unsaved record, which is inserted. In
    ''' editing mode the existing record is updated. Otherwise the press only switches the form into
    ''' editing mode, so an existing record needs two presses to be saved.
    ''' </summary>
    Private Sub SalvarRegistroservico()

        Dim dados As New Dadosservicos.servicosObj

        dados.datacadastro = lbldatacadastro.Text.Trim
        dados.nome = txtnome.Text.Trim
        dados.valor = txtvalor.Text.Trim
        dados.codigodebarras = txtcodigodebarras.Text.Trim()
        dados.descricao = txtdescricao.Text

        If optativo0.Checked = True Then

            dados.ativo = 1

        Else

            dados.ativo = 0

        End If

        dados.codserv = txtcodserv.Text.Trim
        dados.codex = txtcodex.Text.Trim
        dados.aliquota = comboaliquota.Text
        dados.tipoitem = txttipoitem.Text.Trim
        dados.mercosul = txtmercosul.Text.Trim
        dados.genero = txtgenero.Text.Trim

        dados.obs = txtobs.Text.Trim

        If opttipopagamento0.Checked = True Then dados.tipopagamento = 0
        If opttipopagamento1.Checked = True Then dados.tipopagamento = 1
        If opttipopagamento2.Checked = True Then dados.tipopagamento = 2
        If opttipopagamento3.Checked = True Then dados.tipopagamento = 3

        dados.proposta = txtproposta.Rtf
        dados.contrato = txtcontrato.Rtf

        dados.site = txtsite.Text

        ' A combo with nothing selected is set to its first entry, so a saved record always
        ' carries a valid index; the change also shows on screen.
        If comboiat.SelectedIndex < 0 Then

            comboiat.SelectedIndex = 0

        End If

        If comboippt.SelectedIndex < 0 Then

            comboippt.SelectedIndex = 0

        End If

        If combotributacao.SelectedIndex < 0 Then

            combotributacao.SelectedIndex = 0

        End If

        dados.iat = comboiat.SelectedIndex
        dados.ippt = comboippt.SelectedIndex
        dados.tributacao = combotributacao.SelectedIndex

        Dim acesso As Integer
        ' The three shift checkboxes are packed into one number, which selecionachecksacesso
        ' decodes when the record is loaded.
        acesso = Carbon.retornavaloracessoturnos(chkturno0, chkturno1, chkturno2)

        dados.acesso = Convert.ToString(acesso)

        If IsNumeric(lblcodigo.Text) = False Then

            Dim novocodigo As Integer

            ' The new code is the highest existing code plus one; for example, a highest code of
            ' 41 gives 42.
            novocodigo = classebuscaservicos.RetornaMaiorcodigoCadastradoservicos(tipobasedados, ConexaoClienteCrypt)

            novocodigo = novocodigo + 1

            ' If the result is below 1, nothing is inserted and the method falls through to the
            ' checks below.
            If novocodigo >= 1 Then

                dados.codigo = novocodigo

                Dim retornocadastro As String
                retornocadastro = classebuscaservicos.Gravarservico(dados, tipobasedados, ConexaoClienteCrypt)

                ' A numeric reply means the insert worked; any other reply is error text and is
                ' shown as is.
                If IsNumeric(retornocadastro) = True Then

                    Me.Text = "Cadastro de Serviços - " & txtnome.Text

                    lblcodigo.Text = novocodigo

                    Call Carbon.mudastatus(lblstatus, 0)

                    Call TravarTxts(Me)

                    FrmTelaPrincipal.StatusServidor.Text = "Serviço Cadastrado com Sucesso!"

                Else

                    FrmTelaPrincipal.StatusServidor.Text = retornocadastro

                End If

                Exit Sub

            End If

        End If


        ' Updates happen only when the status label reads exactly this text, which mudastatus(…,
        ' 2) sets.
        If lblstatus.Text = "Modificando Registro" Then

            dados.codigo = Int(lblcodigo.Text.Trim)

            Dim retornoalteracao As String
            retornoalteracao = classebuscaservicos.Atualizarservico(dados, tipobasedados, ConexaoClienteCrypt)

            If IsNumeric(retornoalteracao) = True Then

                Me.Text = "Cadastro de serviço - " & txtnome.Text

                FrmTelaPrincipal.StatusServidor.Text = "Registro de serviço Alterado com Sucesso!"

                Call Carbon.mudastatus(lblstatus, 0)

                Call TravarTxts(Me)

            Else

                FrmTelaPrincipal.StatusServidor.Text = retornoalteracao


            End If

            Exit Sub

        End If

        Call Carbon.mudastatus(lblstatus, 2)

        Call DesTravarTxts(Me)

        txtnome.Focus()

    End Sub

    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click

        Call modificaregistroservicos()

    End Sub
    ''' <summary>
    ''' Clears old validation marks, enters editing mode, unlocks the fields and places the cursor
    ''' on the name.
    ''' </summary>
    Private Sub modificaregistroservicos()

        epErro.Clear()

        Call Carbon.mudastatus(lblstatus, 2)

        Call DesTravarTxts(Me)

        txtnome.Focus()

    End Sub

    Private Sub CmdExcluir_Click(sender As Object, e As EventArgs) Handles CmdExcluir.Click


        ' Status 3 is shown while the user confirms; choosing No restores viewing mode.
        Call mudastatus(lblstatus, 3)

        If MsgBox("Deseja Realmente Excluir o Registro " & lblcodigo.Text & " ?" & Chr(13) & txtnome.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then

            Call mudastatus(lblstatus, 0)

            Exit Sub

        End If

        classebuscaservicos.Excluirservico(CInt(lblcodigo.Text), tipobasedados, ConexaoClienteCrypt)

        FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"

        ' After deleting, a blank service window is requested, and this one closes only if that
        ' request returns True.
        If FrmTelaPrincipal.JanelaCarregadadosservico("") Then Me.Close()


    End Sub

    Private Sub CmdFechar_Click(sender As Object, e As EventArgs) Handles CmdFechar.Click


        ' The user is asked to confirm only while editing; in any other mode the form closes at
        ' once.
        If lblstatus.Text = "Modificando Registro" Then

            If MsgBox("Você está modificando um registro!" & Chr(13) & "Deseja sair mesmo assim?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then

                Exit Sub

            End If

        End If

        Me.Close()

    End Sub


    Private Sub FrmCadServicos_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Today's date is the default for a new record; loading a record replaces it with the
        ' stored date.
        lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")

        Call Carbon.preenchecomboippt(comboippt)

        Call Carbon.preenchecomboiat(comboiat)

        Call Carbon.preenchecombotributacao(combotributacao)

        Me.framecontrolaturnos.Enabled = True
        ' Shows the start and end time of each shift, read from configuration options by key.
        Me.lblhoraentradaturno1.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("68", App_Path)
        Me.lblhoraentradaturno2.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("69", App_Path)
        Me.lblhoraentradaturno3.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("70", App_Path)
        Me.lblhorafimturno1.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("71", App_Path)
        Me.lblhorafimturno2.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("72", App_Path)
        Me.lblhorafimturno3.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("73", App_Path)


    End Sub


    Private Sub comboaliquota_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboaliquota.SelectedIndexChanged


    End Sub


    Private Sub comboaliquota_Click(sender As Object, e As EventArgs) Handles comboaliquota.Click

        ' The rate list is filled on the first click only; the count check keeps repeated clicks
        ' from adding the items again.
        If comboaliquota.Items.Count = 0 Then

            Call Carbon.carregacomboaliquotas(comboaliquota)

        End If

    End Sub


    ''' <summary>
    ''' Clears all three boxes first so no flag is carried over from the previous record. A single
    ''' shift uses 3, 7 or 11, and each combination is the sum of its parts: 10 = 3+7 gives shifts 0
    ''' and 1, 14 = 3+11, 18 = 7+11 and 21 = 3+7+11. Any other code leaves every box unchecked.
    ''' </summary>
    Public Sub selecionachecksacesso(codacesso As Integer)

        chkturno0.Checked = False
        chkturno1.Checked = False
        chkturno2.Checked = False

        Select Case codacesso

            Case 3

                chkturno0.Checked = True

            Case 7

                chkturno1.Checked = True

            Case 11

                chkturno2.Checked = True

            Case 10

                chkturno0.Checked = True
                chkturno1.Checked = True

            Case 14

                chkturno0.Checked = True
                chkturno2.Checked = True

            Case 18

                chkturno1.Checked = True
                chkturno2.Checked = True

            Case 21

                chkturno0.Checked = True
                chkturno1.Checked = True
                chkturno2.Checked = True

        End Select


    End Sub


    Private Sub txtcodex_TextChanged(sender As Object, e As EventArgs) Handles txtcodex.TextChanged


        ' Runs on every keystroke; a known class code shows item 3 of that class's data on an aqua
        ' background, while any other code shows the prompt on white.
        If classebuscaturma.verificasecodigoturmasexiste(txtcodex.Text, tipobasedados, ConexaoClienteCrypt) Then

            Me.Txtnometurma.Text = classebuscaturma.Retornadadosturma(txtcodex.Text, tipobasedados, ConexaoClienteCrypt)(3)

            Me.Txtnometurma.BackColor = Color.Aqua

        Else

            Me.Txtnometurma.Text = "SELECIONE A TURMA"

            Me.Txtnometurma.BackColor = Color.White

        End If


    End Sub

    Private Sub opttipopagamento3_CheckedChanged(sender As Object, e As EventArgs) Handles opttipopagamento3.CheckedChanged


    End Sub

    Private Sub opttipopagamento1_CheckedChanged(sender As Object, e As EventArgs) Handles opttipopagamento1.CheckedChanged

    End Sub

    Private Sub CmdSelecionaTurma_Click(sender As Object, e As EventArgs) Handles CmdSelecionaTurma.Click

        ' Opens the shared lookup window so the user can pick a class for this form.
        Call FrmTelaPrincipal.ChamJanelaLocalizacao(19, Me, 0, False)

    End Sub

    Private Sub CmdVerTurma_Click(sender As Object, e As EventArgs) Handles CmdVerTurma.Click

        ' Opens the class registration screen for the code currently typed.
        Call FrmTelaPrincipal.JanelaCadastroTurmas(txtcodex.Text)


    End Sub

    Private Sub chkturno0_CheckedChanged(sender As Object, e As EventArgs) Handles chkturno0.CheckedChanged


    End Sub
End Class
