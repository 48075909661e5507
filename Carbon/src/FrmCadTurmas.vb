' Windows Forms screen for creating, browsing, editing and deleting turma records, each holding an
' employee, a description, a client total, seven weekday flags and nine entry and exit time pairs.
' Reads go through the shared Dadosturmas instance: Carregadadosturma fetches a list of strings
' and Preenchedadosturmas copies it into the controls by fixed position. Saving goes the other
' way: SalvarRegistroturma builds a turmasObj from the controls and either inserts it under the
' next free code or updates it. The text of lblstatus, set through mudastatus, decides between
' update and unlocking on save, and is checked before closing. Every outcome is reported in the
' main form's StatusServidor label.
Imports MySqlConnector
Imports zalratec
Imports DPCtlUruNet
Imports DPUruNet
Public Class FrmCadTurmas
    ''' <summary>
    ''' Single data-access object shared by every load, navigation, save and delete call on this
    ''' form.
    ''' </summary>
    Dim classebuscaturmas As New zalratec.Dadosturmas

    ''' <summary>
    ''' Returns True for an empty code without touching the screen. A reply of three items or fewer
    ''' is a status, not a record: item 0 is "ERRO" or "NAOENCONTRADO", with details in items 1 and
    ''' 2. Any other short reply returns False with no message.
    ''' </summary>
    Function Carregadadosturma(codigoaverificar As String) As Boolean
        If codigoaverificar = "" Then
            Return True
        End If
        Dim listaturmas As New List(Of String)
        listaturmas = classebuscaturmas.Retornadadosturma(codigoaverificar, tipobasedados, ConexaoClienteCrypt)
        ' Example: {"NAOENCONTRADO","42"} has two items, so the status bar reads "Dados Não
        ' encontrados para o Código 42" and the method returns False.
        If listaturmas.Count <= 3 Then
            Select Case listaturmas(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do Funcionário " & listaturmas(2) & " - " & listaturmas(1)
                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & listaturmas(1)
                Case Else
            End Select
            Return False
        Else
            If Preenchedadosturmas(listaturmas) Then
                ' This replaces the message set inside Preenchedadosturmas. It shows item 2, which
                ' the fill order places in txtcodfuncionario.
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Usuário Carregado com Sucesso: " & listaturmas(2)
                Return True
            Else
                Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Reloads the full code list on each click, so the move always reflects the current database
    ''' contents.
    ''' </summary>
    Private Sub Cmdvoltaregistro_Click(sender As Object, e As EventArgs) Handles Cmdvoltaregistro.Click
        Dim codantigo As String = lblcodigo.Text
        Dim codantigoinicio As String = codantigo
        Dim codigos As New List(Of String)
        codigos = classebuscaturmas.Retornalistadecodigoscadastradosturmas(ConexaoClienteCNPJ, tipobasedados, ConexaoClienteCrypt)
        ' A single non-numeric entry is a signal, either "NAOENCONTRADO" or an error text shown as
        ' is. A single numeric entry is a valid list of one record.
        If codigos.Count = 1 AndAlso Not (IsNumeric(codigos(0))) Then
            If codigos(0) = "NAOENCONTRADO" Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                Exit Sub
            Else
                FrmTelaPrincipal.StatusServidor.Text = codigos(0)
                Exit Sub
            End If
        End If
        codantigo = FuncoesPrincipais.VoltarRegistro(codigos, codantigo)
        ' Int truncates the code to a whole number, which is converted back to a string for the
        ' parameter.
        Carregadadosturma(Int(codantigo))
        ' An unchanged code means there was no earlier record. The same record has still been
        ' reloaded above.
        If codantigoinicio = codantigo Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the back button, using AvancarRegistro and reporting the last record when the code
    ''' does not change.
    ''' </summary>
    Private Sub CmdAvancar_Click(sender As Object, e As EventArgs) Handles CmdAvancar.Click
        Dim codantigo As String = lblcodigo.Text
        Dim codantigoinicio As String = codantigo
        Dim codigos As New List(Of String)
        codigos = classebuscaturmas.Retornalistadecodigoscadastradosturmas(ConexaoClienteCNPJ, tipobasedados, ConexaoClienteCrypt)
        If codigos.Count = 1 AndAlso Not (IsNumeric(codigos(0))) Then
            If codigos(0) = "NAOENCONTRADO" Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                Exit Sub
            Else
                FrmTelaPrincipal.StatusServidor.Text = codigos(0)
                Exit Sub
            End If
        End If
        codantigo = FuncoesPrincipais.AvancarRegistro(codigos, codantigo)
        Carregadadosturma(Int(codantigo))
        If codantigoinicio = codantigo Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
        End If
    End Sub
    Private Sub CmdLocalizar_Click(sender As Object, e As EventArgs) Handles CmdLocalizar.Click
        ' Hands this form instance to the main form's search window.
        FrmTelaPrincipal.ChamJanelaLocalizacao(19, Me, 0, False)
    End Sub
    Private Sub CmdSalvar_Click(sender As Object, e As EventArgs) Handles CmdSalvar.Click
        ' Passing True asks for a confirmation message box when a new record is inserted.
        SalvarRegistroturma(True)
    End Sub
    ''' <summary>
    ''' Has three outcomes. A non-numeric code inserts a new record. A label reading "Modificando
    ''' Registro" updates the shown code. Otherwise nothing is saved: the form enters edit status
    ''' and True is returned.
    ''' </summary>
    Private Function SalvarRegistroturma(mensagem As Boolean) As Boolean

        Dim turmarec As New zalratec.Dadosturmas.turmasObj

        ' Control text is assigned straight to the record fields, so any conversion to the field
        ' types happens on assignment.
        turmarec.datacadastro = lbldatacadastro.Text
        turmarec.codfuncionario = txtcodfuncionario.Text
        turmarec.nomefuncionario = txtnomefuncionario.Text
        turmarec.descricao = txtdescricao.Text
        turmarec.entrada = txtentrada.Text
        turmarec.saida = txtsaida.Text
        turmarec.totalclientes = txttotalclientes.Text
        ' Check boxes 0 to 6 map to the weekday flags in the same order that Preenchedadosturmas
        ' reads them from list positions 8 to 14.
        If chkdiasemana0.Checked Then
            turmarec.diasemana0 = True
        Else
            turmarec.diasemana0 = False
        End If
        If chkdiasemana1.Checked Then
            turmarec.diasemana1 = True
        Else
            turmarec.diasemana1 = False
        End If
        If chkdiasemana2.Checked Then
            turmarec.diasemana2 = True
        Else
            turmarec.diasemana2 = False
        End If
        If chkdiasemana3.Checked Then
            turmarec.diasemana3 = True
        Else
            turmarec.diasemana3 = False
        End If
        If chkdiasemana4.Checked Then
            turmarec.diasemana4 = True
        Else
            turmarec.diasemana4 = False
        End If
        If chkdiasemana5.Checked Then
            turmarec.diasemana5 = True
        Else
            turmarec.diasemana5 = False
        End If
        If chkdiasemana6.Checked Then
            turmarec.diasemana6 = True
        Else
            turmarec.diasemana6 = False
        End If
        ' The nine pairs, 0 to 8, match list positions 15 to 32 when a record is loaded.
        turmarec.entrada0 = txtentrada0.Text
        turmarec.saida0 = txtsaida0.Text
        turmarec.entrada1 = txtentrada1.Text
        turmarec.saida1 = txtsaida1.Text
        turmarec.entrada2 = txtentrada2.Text
        turmarec.saida2 = txtsaida2.Text
        turmarec.entrada3 = txtentrada3.Text
        turmarec.saida3 = txtsaida3.Text
        turmarec.entrada4 = txtentrada4.Text
        turmarec.saida4 = txtsaida4.Text
        turmarec.entrada5 = txtentrada5.Text
        turmarec.saida5 = txtsaida5.Text
        turmarec.entrada6 = txtentrada6.Text
        turmarec.saida6 = txtsaida6.Text
        turmarec.entrada7 = txtentrada7.Text
        turmarec.saida7 = txtsaida7.Text
        turmarec.entrada8 = txtentrada8.Text
        turmarec.saida8 = txtsaida8.Text

        ' A new record has no numeric code yet. Its code becomes the highest stored code plus one,
        ' so a highest of 41 gives 42.
        If Not (IsNumeric(lblcodigo.Text)) Then 'novo cadastro
            Dim novocodigo As Integer
            novocodigo = classebuscaturmas.RetornaMaiorcodigoCadastradoturmas(tipobasedados, ConexaoClienteCrypt)
            novocodigo = novocodigo + 1 'incrementa codigo
            ' If the lookup yields a value that makes this below 1, no insert happens and
            ' execution falls through to the update-or-edit check below.
            If novocodigo >= 1 Then
                turmarec.codigo = novocodigo
                Dim resultadoinsert = classebuscaturmas.Gravarturma(turmarec, tipobasedados, ConexaoClienteCrypt)
                ' A numeric reply from Gravarturma marks success. Any other reply is treated as
                ' error text and shown in the status bar.
                If IsNumeric(resultadoinsert) Then
                    Me.Text = "Cadastro de Turmas - " & txtdescricao.Text
                    lblcodigo.Text = novocodigo
                    mudastatus(lblstatus, 0)
                    TravarTxts(Me)
                    If mensagem Then
                        MsgBox("Registro Gravado com Sucesso!", vbInformation, nomeaplicativo)
                    End If
                    FrmTelaPrincipal.StatusServidor.Text = "Turma Cadastrada com Sucesso!"
                    Return True
                Else
                    FrmTelaPrincipal.StatusServidor.Text = resultadoinsert
                    Return False
                End If
            End If
        End If
        ' Only the exact label text "Modificando Registro" leads to an update of the record under
        ' the code shown in lblcodigo.
        If lblstatus.Text = "Modificando Registro" Then
            turmarec.codigo = lblcodigo.Text
            Dim resultadoatualiza = classebuscaturmas.Atualizarturma(turmarec, tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(resultadoatualiza) Then 'verifica se é um numero o retorno do update
                Me.Text = "Cadastro de Turmas - " & txtdescricao.Text
                FrmTelaPrincipal.StatusServidor.Text = "Registro de Turma Alterado com Sucesso!"
                mudastatus(lblstatus, 0)
                TravarTxts(Me)
                Return True
            Else
                FrmTelaPrincipal.StatusServidor.Text = resultadoatualiza
                Return False
            End If
        Else
            ' Pressing save outside edit status behaves like the modify button and still returns
            ' True.
            mudastatus(lblstatus, 2)
            DesTravarTxts(Me)
            txtdescricao.Focus()
            Return True
        End If
    End Function
    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        modificaregistroturmas()
    End Sub
    ''' <summary>
    ''' Clears the error-provider marks left from an earlier attempt before unlocking the fields for
    ''' editing.
    ''' </summary>
    Private Sub modificaregistroturmas()
        epErro.Clear()
        mudastatus(lblstatus, 2)
        DesTravarTxts(Me)
        txtdescricao.Focus()

    End Sub
    Private Sub CmdExcluir_Click(sender As Object, e As EventArgs) Handles CmdExcluir.Click
        ' Status 3 is set before the confirmation prompt and reset to 0 if the user declines or
        ' the delete throws.
        mudastatus(lblstatus, 3)
        If MsgBox("Deseja Realmente Excluir o Registro " & lblcodigo.Text & " ?" & vbCr & txtdescricao.Text, vbYesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.No Then
            mudastatus(lblstatus, 0)
            Exit Sub
        End If
        Try
            classebuscaturmas.Excluirturma(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
        Catch ex As Exception
            ' On failure the exception text goes to the status bar and the form stays open on the
            ' same record.
            FrmTelaPrincipal.StatusServidor.Text = ex.Message
            mudastatus(lblstatus, 0)
            Exit Sub
        End Try
        FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"
        ' After deleting, asks the main form to open a blank turma screen, and closes this one
        ' only when that call returns True.
        If FrmTelaPrincipal.JanelaCadastroTurmas("") Then
            Me.Close()
        End If
    End Sub

    Private Sub CmdFechar_Click(sender As Object, e As EventArgs) Handles CmdFechar.Click
        ' Only an edit in progress prompts before closing. Every other status closes at once.
        If lblstatus.Text = "Modificando Registro" Then
            If MsgBox("Você está modificando um registro!" & vbCr & "Deseja sair mesmo assim?", vbYesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Expects at least 33 items in this order: 0 code, 1 registration date, 2 employee code, 3
    ''' description, 4 employee name, 5 entry, 6 exit, 7 client total, 8 to 14 weekday flags, and 15
    ''' to 32 entry and exit pairs. Always returns True.
    ''' </summary>
    Private Function Preenchedadosturmas(listadadosturma As List(Of String)) As Boolean
        Dim sformatado As String
        'extrai e insere dados do usuário na tela
        sformatado = listadadosturma(0)
        lblcodigo.Text = sformatado 'codigo
        lbldatacadastro.Text = listadadosturma(1)
        txtcodfuncionario.Text = listadadosturma(2)
        txtdescricao.Text = listadadosturma(3)
        txtnomefuncionario.Text = listadadosturma(4)
        txtentrada.Text = listadadosturma(5)
        txtsaida.Text = listadadosturma(6)
        txttotalclientes.Text = listadadosturma(7)

        sformatado = listadadosturma(8)
        ' "True", "1" and "-1" all count as set, so both boolean text and numeric storage are
        ' accepted. Any other value, including an empty one, clears the box.
        If sformatado = "True" Or sformatado = "1" Or sformatado = "-1" Then
            chkdiasemana0.Checked = True
        Else
            chkdiasemana0.Checked = False
        End If
        sformatado = listadadosturma(9)
        If sformatado = "True" Or sformatado = "1" Or sformatado = "-1" Then
            chkdiasemana1.Checked = True
        Else
            chkdiasemana1.Checked = False
        End If
        sformatado = listadadosturma(10)
        If sformatado = "True" Or sformatado = "1" Or sformatado = "-1" Then
            chkdiasemana2.Checked = True
        Else
            chkdiasemana2.Checked = False
        End If
        sformatado = listadadosturma(11)
        If sformatado = "True" Or sformatado = "1" Or sformatado = "-1" Then
            chkdiasemana3.Checked = True
        Else
            chkdiasemana3.Checked = False
        End If
        sformatado = listadadosturma(12)
        If sformatado = "True" Or sformatado = "1" Or sformatado = "-1" Then
            chkdiasemana4.Checked = True
        Else
            chkdiasemana4.Checked = False
        End If
        sformatado = listadadosturma(13)
        If sformatado = "True" Or sformatado = "1" Or sformatado = "-1" Then
            chkdiasemana5.Checked = True
        Else
            chkdiasemana5.Checked = False
        End If
        sformatado = listadadosturma(14)
        If sformatado = "True" Or sformatado = "1" Or sformatado = "-1" Then
            chkdiasemana6.Checked = True
        Else
            chkdiasemana6.Checked = False
        End If

        txtentrada0.Text = listadadosturma(15)
        txtsaida0.Text = listadadosturma(16)
        txtentrada1.Text = listadadosturma(17)
        txtsaida1.Text = listadadosturma(18)
        txtentrada2.Text = listadadosturma(19)
        txtsaida2.Text = listadadosturma(20)
        txtentrada3.Text = listadadosturma(21)
        txtsaida3.Text = listadadosturma(22)
        txtentrada4.Text = listadadosturma(23)
        txtsaida4.Text = listadadosturma(24)
        txtentrada5.Text = listadadosturma(25)
        txtsaida5.Text = listadadosturma(26)
        txtentrada6.Text = listadadosturma(27)
        txtsaida6.Text = listadadosturma(28)
        txtentrada7.Text = listadadosturma(29)
        txtsaida7.Text = listadadosturma(30)
        txtentrada8.Text = listadadosturma(31)
        txtsaida8.Text = listadadosturma(32)

        ' Locks the fields after filling, so a loaded record opens read-only until Modify is
        ' pressed.
        TravarTxts(Me)
        FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Turma Carregado com Sucesso! (" & txtdescricao.Text & ")"
        Me.Text = "Cadastro de Turmas - " & txtdescricao.Text
        mudastatus(lblstatus, 0)
        Return True
    End Function
    ''' <summary>
    ''' Delegates to the main form with an empty code to start a blank record.
    ''' </summary>
    Private Sub CmdNovo_Click(sender As Object, e As EventArgs) Handles CmdNovo.Click
        FrmTelaPrincipal.JanelaCadastroTurmas("")
    End Sub
    ''' <summary>
    ''' Starts in status 1 with today's date as dd/MM/yyyy. A loaded record overwrites that date
    ''' from list position 1.
    ''' </summary>
    Private Sub FrmCadTurmas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mudastatus(lblstatus, 1)
        lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    Private Sub frameclientesturma_Paint(sender As Object, e As PaintEventArgs) Handles frameclientesturma.Paint

    End Sub
End Class
