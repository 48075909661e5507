' Loads a stored employee record into the registration form and moves between records.
' Carregadadosfuncionario fetches the record as a list of strings through classebuscafuncionarios.
' A list of three or fewer entries is treated as an error or not-found marker; a longer list goes
' to PreenchedadosFuncionarios. That method maps each list position to a control, turns flag text
' into check and option states, and hides the data panel when the record belongs to another
' company and the user lacks permission 127. CmdAvancar_Click loads the code chosen by
' AvancarRegistro in the same way, and Lblstatusfunc carries the edit state that CmdFechar_Click
' checks before closing.
Partial Public Class FrmCadFuncionarios
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads positions 0 to 67 in a fixed order, so the list must hold at least 68 entries or
    ''' indexing throws at the first missing position. Every path that completes returns True, so
    ''' the caller's False branch is not reached from here.
    ''' </summary>
    Private Function PreenchedadosFuncionarios(listadadosfuncionario As List(Of String)) As Boolean

        lblcodigo.Text = listadadosfuncionario(0)
        lbldatacadastro.Text = listadadosfuncionario(1)
        txtbarras.Text = listadadosfuncionario(2)
        txtnome.Text = listadadosfuncionario(3)
        txtcpf.Text = listadadosfuncionario(4)
        txtrg.Text = listadadosfuncionario(5)
        txtcargo.Text = listadadosfuncionario(6)
        combosetor.Text = listadadosfuncionario(7)
        txtnascimento.Text = listadadosfuncionario(8)
        txtctps.Text = listadadosfuncionario(9)


        ' A flag counts as set only when its text is exactly "True", "1" or "-1". Any other value,
        ' including "False", "0" or an empty string, selects optativo1.
        If listadadosfuncionario(10) = "True" Or listadadosfuncionario(10) = "1" Or listadadosfuncionario(10) = "-1" Then

            optativo0.Checked = True
        Else

            optativo1.Checked = True
        End If

        txtcep.Text = listadadosfuncionario(11)
        comboestado.Text = listadadosfuncionario(12)
        txtlogradouro.Text = listadadosfuncionario(13)
        txtnumero.Text = listadadosfuncionario(14)
        txtcomplemento.Text = listadadosfuncionario(15)
        txtmunicipio.Text = listadadosfuncionario(16)
        txtcodmunicipio.Text = listadadosfuncionario(17)
        txtbairro.Text = listadadosfuncionario(18)
        txtbanco.Text = listadadosfuncionario(19)
        txtcodbanco.Text = listadadosfuncionario(20)
        txtagencia.Text = listadadosfuncionario(21)
        txtconta.Text = listadadosfuncionario(22)

        txtoperacao.Text = listadadosfuncionario(23)

        ' Field 23 also sets the Comboescolaridade position, and Int truncates, so "2.7" selects
        ' index 2. A number outside the list's range throws inside the Try, and the combo is
        ' left with no selection.
        Try
            If IsNumeric(txtoperacao.Text) Then
                Comboescolaridade.SelectedIndex = Int(txtoperacao.Text)
            Else
                Comboescolaridade.SelectedIndex = -1
            End If
        Catch ex As Exception
            Comboescolaridade.SelectedIndex = -1
        End Try


        txtsalario.Text = listadadosfuncionario(24)


        ' The flag is cleared explicitly when false, so a check left over from the previously
        ' shown record does not carry over.
        If listadadosfuncionario(25) = "True" Or listadadosfuncionario(25) = "1" Or listadadosfuncionario(25) = "-1" Then

            chkdemitido.Checked = True
        Else

            chkdemitido.Checked = False
        End If

        txtdatademitido.Text = listadadosfuncionario(26)
        txtPIS.Text = listadadosfuncionario(27)

        txtPASEP.Text = listadadosfuncionario(28)
        txtconjuge.Text = listadadosfuncionario(29)
        txtnascimento2.Text = listadadosfuncionario(30)
        txtfilhos.Text = listadadosfuncionario(31)
        txtnomefilho.Text = listadadosfuncionario(32)
        txttelefone.Text = listadadosfuncionario(33)
        txtcelular.Text = listadadosfuncionario(34)
        txtemail.Text = listadadosfuncionario(35)
        txtconfirmaemail.Text = listadadosfuncionario(36)

        ' The confirmation checkbox has no stored flag; it is derived from field 36. Text made
        ' only of spaces counts as empty and leaves the box unchecked.
        If txtconfirmaemail.Text.Trim = "" Then
            chkenviaconfirmacao.Checked = False
        Else
            chkenviaconfirmacao.Checked = True
        End If


        If listadadosfuncionario(37) = "True" Or listadadosfuncionario(37) = "1" Or listadadosfuncionario(37) = "-1" Then

            chkhe01.Checked = True
        Else

            chkhe01.Checked = False
        End If

        txtiniciohe01.Text = listadadosfuncionario(38)
        txtfimhe01.Text = listadadosfuncionario(39)


        If listadadosfuncionario(40) = "True" Or listadadosfuncionario(40) = "1" Or listadadosfuncionario(40) = "-1" Then

            chkhe02.Checked = True
        Else

            chkhe02.Checked = False
        End If


        txtiniciohe02.Text = listadadosfuncionario(41)
        txtfimhe02.Text = listadadosfuncionario(42)


        If listadadosfuncionario(43) = "True" Or listadadosfuncionario(43) = "1" Or listadadosfuncionario(43) = "-1" Then

            chkhe03.Checked = True

        Else
            chkhe03.Checked = False
        End If


        txtiniciohe03.Text = listadadosfuncionario(44)
        txtfimhe03.Text = listadadosfuncionario(45)


        If listadadosfuncionario(46) = "True" Or listadadosfuncionario(46) = "1" Or listadadosfuncionario(46) = "-1" Then

            chkhe04.Checked = True
        Else

            chkhe04.Checked = False
        End If


        txtiniciohe04.Text = listadadosfuncionario(47)
        ' Field 47 is shown in txtiniciohe04 and also chooses the sex option. "O" and "F" select
        ' their own buttons; every other value, empty included, selects OptSexoM.
        Select Case txtiniciohe04.Text

            Case "O"
                OptSexoO.Checked = True
            Case "F"
                OptSexoF.Checked = True
            Case Else
                OptSexoM.Checked = True
        End Select

        txtfimhe04.Text = listadadosfuncionario(48)

        ' Field 48 selects experience option 0 to 3. An unknown or empty value falls back to
        ' optexperiencia0, so one option is always set.
        Select Case txtfimhe04.Text

            Case "0"
                optexperiencia0.Checked = True
            Case "1"
                optexperiencia1.Checked = True
            Case "2"
                optexperiencia2.Checked = True
            Case "3"
                optexperiencia3.Checked = True
            Case Else
                optexperiencia0.Checked = True
        End Select
        txtpercentual01.Text = listadadosfuncionario(49)
        txtpercentual02.Text = listadadosfuncionario(50)
        txtpercentual03.Text = listadadosfuncionario(51)
        txtpercentual04.Text = listadadosfuncionario(52)

        txtcodexterno.Text = listadadosfuncionario(53)


        ' The blank test runs first, but its result matches the final Else, so chkafastado ends up
        ' unchecked for blank, unrecognised or false text alike.
        If listadadosfuncionario(54).Trim = "" Then

            chkafastado.Checked = False

        ElseIf listadadosfuncionario(54) = "True" Or listadadosfuncionario(54) = "1" Or listadadosfuncionario(54) = "-1" Then

            chkafastado.Checked = True
        Else

            chkafastado.Checked = False
        End If

        txtdataafastado.Text = listadadosfuncionario(55)
        txtmotivo.Text = listadadosfuncionario(56)

        Dim codigovisualizaempresa As String = listadadosfuncionario(57)

        ' The panel is made visible again before the company check, so a panel hidden for a
        ' previous record reappears when the new record passes.
        framedadosfuncionarios.Visible = True

        ' A blank company code skips the check entirely and leaves txtcodempresa with its earlier
        ' text. Without permission 127, the panel is hidden only when the user's company is set
        ' (not blank or "0") and differs from the record's after trimming. For example, user "2"
        ' with record "3" hides the panel, while user "0" sees every record.
        If codigovisualizaempresa.Trim <> "" Then
            txtcodempresa.Text = codigovisualizaempresa
            If verificaseusuariotempermissao(127) = False Then
                Dim empresausuariologado As String = EmpresaUsuarioLogado
                If empresausuariologado.Trim <> "" And empresausuariologado.Trim <> "0" Then
                    If empresausuariologado.Trim <> codigovisualizaempresa.Trim Then
                        framedadosfuncionarios.Visible = False

                        FrmTelaPrincipal.StatusServidor.Text = "Dados Ocultados - Verifique Permissões de Acesso do Usuário Logado: " & FuncoesGerais.CodigoUsuarioLogado & " - " & FuncoesGerais.NomeUsuarioLogado
                    End If
                End If

            End If


        End If
        lblcodigocarga.Text = listadadosfuncionario(58)

        ' A blank schedule code is replaced by 0, which gives VerificaNomeeCorEscala a numeric
        ' value for its Int call and shows the "not selected" state.
        If lblcodigocarga.Text.Trim = "" Then
            lblcodigocarga.Text = 0

        End If

        VerificaNomeeCorEscala()


        ' Field 59 is a pre-assigned code; an empty, "0" or non-numeric value hides
        ' FramePreassinalado. The lookup result must hold more than three entries, and indexes 1,
        ' 2 and 3 fill the description and the two time labels.
        Dim assinalados As String = listadadosfuncionario(59)

        If assinalados <> "" And assinalados <> "0" Then

            If IsNumeric(assinalados) = True Then

                lblcodigoassinalados.Text = assinalados

                Dim Listapreassinalados As New List(Of String)

                Listapreassinalados = classebuscapreassinalados.Retornadadopreassinalados(assinalados, tipobasedados, ConexaoClienteCrypt)

                If Listapreassinalados.Count > 3 Then
                    lbldescricao.Text = Listapreassinalados(1)

                    Lblhorariopre0.Text = Listapreassinalados(2)

                    Lblhorariopre1.Text = Listapreassinalados(3)

                    FramePreassinalado.Visible = True
                Else
                    FramePreassinalado.Visible = False
                End If
            Else

                FramePreassinalado.Visible = False
            End If
        Else
            FramePreassinalado.Visible = False
        End If


        If listadadosfuncionario(60) = "True" Or listadadosfuncionario(60) = "1" Or listadadosfuncionario(60) = "-1" Then

            chkvale.Checked = True
        Else

            chkvale.Checked = False
        End If

        txtfolga.Text = listadadosfuncionario(61) 'folga
        txtpericulosidade.Text = listadadosfuncionario(62)
        txtinsalubridade.Text = listadadosfuncionario(63)

        ' Field 64 selects salary type 0 to 4. Unlike the experience options, any other value has
        ' no Case Else, so the salary buttons keep whatever state they already had.
        Select Case listadadosfuncionario(64)

            Case "0"
                opttiposalario0.Checked = True
            Case "1"
                opttiposalario1.Checked = True
            Case "2"
                opttiposalario2.Checked = True
            Case "3"
                opttiposalario3.Checked = True
            Case "4"
                opttiposalario4.Checked = True
        End Select
        txtjornada.Text = listadadosfuncionario(65)
        txtobs.Text = listadadosfuncionario(66)

        txtimpressaodigital.Text = listadadosfuncionario(67)

        Lblstatusfunc.Text = "Somente Leitura"

        TravarTxts(Me)

        If txtimpressaodigital.Text.Trim <> "" Then
            piccapturada.Visible = True
            picnaocapturada.Visible = False
            picexcluiimpressao.Visible = True
        Else
            piccapturada.Visible = False
            picnaocapturada.Visible = True
        End If


        PreencheFotoJanela(lblcodigo.Text, picfoto, 2, True)

        ' This second check resets the fingerprint icons without trimming, so text made only of
        ' spaces counts as captured here. Because it runs last, its result is what stays on
        ' screen.
        If txtimpressaodigital.Text <> "" Then
            piccapturada.Visible = True
            picexcluiimpressao.Visible = True
            picnaocapturada.Visible = False
        Else
            piccapturada.Visible = False
            picexcluiimpressao.Visible = False
            picnaocapturada.Visible = True
        End If
        ' When the panel is hidden, the status message leaves out the employee name and gives only
        ' the logged-in user code.
        If framedadosfuncionarios.Visible = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Funcionário Carregado com Sucesso! (Dados Não disponíveis) Usuário Logado: " & FuncoesGerais.CodigoUsuarioLogado


        Else

            FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Funcionário Carregado com Sucesso! (" & txtnome.Text & ")"
        End If


        MelnoRo1.CancelaCaptura()
        Me.Text = "Cadastro do Funcionários - " & txtnome.Text
        Lblstatusfunc.Text = "Somente Leitura"
        Return True
    End Function

    ''' <summary>
    ''' Shows the schedule in one of three states. A code of 0 or less gives "not selected" in
    ''' yellow on black. A positive code with fewer than three result entries gives "not found" in red
    ''' on white. A positive code with a non-empty description turns the label and code green and
    ''' enables cmdabrircargahoraria. Int throws if the label holds non-numeric text.
    ''' </summary>
    Private Sub VerificaNomeeCorEscala()


        ' The lookup runs before the code is tested, so it also runs for code 0. Red is set as the
        ' default, so a found schedule with an empty description stays red and its button stays
        ' disabled.
        listadadoscarga = classebuscacargahorarias.Retornadadoscargahorarias(lblcodigocarga.Text, tipobasedados, ConexaoClienteCrypt)


        lbldescricaocarga.ForeColor = Color.Red
        lblcodigocarga.ForeColor = Color.Red


        cmdabrircargahoraria.Enabled = False

        If Int(lblcodigocarga.Text) > 0 Then

            If listadadoscarga.Count >= 3 Then

                lbldescricaocarga.Text = listadadoscarga(2)

                If lbldescricaocarga.Text <> "" Then

                    lbldescricaocarga.ForeColor = Color.Green
                    lbldescricaocarga.BackColor = Color.White
                    lblcodigocarga.ForeColor = Color.Green
                    cmdabrircargahoraria.Enabled = True

                End If
            Else
                lbldescricaocarga.Text = "ESCALA MENSAL NÃO ENCONTRADA!"
                lbldescricaocarga.BackColor = Color.White
            End If

        Else
            lbldescricaocarga.Text = "ESCALA MENSAL NÃO SELECIONADA"
            lbldescricaocarga.ForeColor = Color.Yellow
            lbldescricaocarga.BackColor = Color.Black

        End If

    End Sub

    ''' <summary>
    ''' The record is saved before capture starts, and capture is started with the code in
    ''' lblcodigo. A save that wrote nothing leaves the label non-numeric, and capture does not start.
    ''' </summary>
    Private Sub Piccapturafoto_Click(sender As Object, e As EventArgs) Handles Piccapturafoto.Click

        SalvarRegistroFuncionario()
        If IsNumeric(lblcodigo.Text) = False Then Exit Sub

        If MelnoRo1.IniciaComponentecapturafoto(2, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Dispositivo de Captura não encontrado! Utilize a opção Selecionar Arquivo!"

        End If

        ' The data panel is swapped for MelnoRo1 even when no device is found, so a file can
        ' still be chosen there, as the status message says.
        framedadosfuncionarios.Visible = False
        MelnoRo1.Visible = True

    End Sub

    ''' <summary>
    ''' Fetches every registered code, then lets AvancarRegistro derive the code to load from that
    ''' list and the current label. A single non-numeric entry is a marker, shown in the status bar
    ''' instead of loading anything.
    ''' </summary>
    Private Sub CmdAvancar_Click(sender As Object, e As EventArgs) Handles CmdAvancar.Click

        Dim codigoaverificar As String = lblcodigo.Text
        Dim codigoanterior As String = codigoaverificar

        Dim listadecodigos As New List(Of String)

        listadecodigos = classebuscafuncionarios.Retornalistadecodigoscadastradosfuncionarios(tipobasedados, ConexaoClienteCrypt, False, "")

        codigoaverificar = AvancarRegistro(listadecodigos, codigoaverificar)

        If listadecodigos.Count = 1 AndAlso IsNumeric(listadecodigos(0)) = False Then

            If listadecodigos(0) = "NAOENCONTRADO" Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
            Else
                FrmTelaPrincipal.StatusServidor.Text = listadecodigos(0)
            End If
        Else
            ' Int turns the code into a whole number, which is passed back as text, so "12" loads
            ' record 12.
            Carregadadosfuncionario(Int(codigoaverificar))


            ' When the derived code equals the current one, the same record is reloaded, and
            ' "Último Registro!" overwrites the load message.
            If codigoanterior = codigoaverificar Then

                FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"

            End If

        End If

    End Sub

    ''' <summary>
    ''' An empty code returns True without loading anything. The result is read by its size: no
    ''' entries means not found, up to three entries is a marker list led by "ERRO" or
    ''' "NAOENCONTRADO" with details after it, and more entries is a full record. The function
    ''' returns True only when the form was filled.
    ''' </summary>
    Public Function Carregadadosfuncionario(codigoaverificar As String) As Boolean

        If codigoaverificar = "" Then
            Return True
        End If


        Dim listadadosfuncionarios As New List(Of String)

        listadadosfuncionarios = classebuscafuncionarios.Retornadadosfuncionarios(codigoaverificar, tipobasedados, ConexaoClienteCrypt, False, False)


        If listadadosfuncionarios.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & codigoaverificar
            Return False
        ElseIf listadadosfuncionarios.Count <= 3 Then
            ' If the first entry is neither marker, the status bar is left unchanged, but the
            ' function still returns False.
            Select Case listadadosfuncionarios(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do Funcionário " & listadadosfuncionarios(2) & " - " & listadadosfuncionarios(1)
                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & listadadosfuncionarios(1)

            End Select
            Return False
        Else

            If PreenchedadosFuncionarios(listadadosfuncionarios) = True Then
                ' This message replaces the one PreenchedadosFuncionarios set. It is skipped when
                ' the panel is hidden, so the hidden-data message stays.
                If framedadosfuncionarios.Visible = True Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Funcionário Carregado com Sucesso: " & listadadosfuncionarios(3)
                End If
                Return True
            Else
                Return False

            End If

        End If

    End Function

    ''' <summary>
    ''' A confirmation is asked only when Lblstatusfunc reads exactly "Modificando Registro".
    ''' Loading a record sets it to "Somente Leitura", so a freshly loaded record closes without a
    ''' prompt.
    ''' </summary>
    Private Sub CmdFechar_Click(sender As Object, e As EventArgs) Handles CmdFechar.Click

        If Lblstatusfunc.Text = "Modificando Registro" Then

            If MsgBox("Você está modificando um registro!" & vbCr & "Deseja sair mesmo assim?", vbQuestion + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then
                Exit Sub

            End If

        End If
        Me.Close()

    End Sub

    Private Sub CmdLocalizar_Click(sender As Object, e As EventArgs) Handles CmdLocalizar.Click

        FrmTelaPrincipal.ChamJanelaLocalizacao(5, Me, 0, False)

    End Sub

    ''' <summary>
    ''' Runs the same save routine that the photo capture button calls before it starts capturing.
    ''' </summary>
    Private Sub CmdSalvar_Click(sender As Object, e As EventArgs) Handles CmdSalvar.Click
        SalvarRegistroFuncionario()
    End Sub

End Class
