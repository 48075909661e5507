''' <summary>
''' Lookup window whose search control's text drives what happens next: the text "CANCELA" closes
''' it, and a numeric text is taken as a chosen record ID. The ID is routed by three public fields
''' that the caller sets before the search runs. nomeform picks the calling screen, posdestino must
''' be "0", and tipobusca picks which FrmTelaPrincipal method opens the record. When that method
''' returns True the window closes itself; otherwise it stays open.
''' </summary>
Public Class FrmJanelaLocaliza
    ''' <summary>
    ''' Compared case-insensitively against the form names in the handler below; a name not listed
    ''' there makes a numeric entry do nothing.
    ''' </summary>
    Public nomeform As String
    Public posdestino As String
    ''' <summary>
    ''' Matched against numeric codes in each branch, so "5" with nomeform "FrmCadFuncionarios"
    ''' opens the employee record.
    ''' </summary>
    Public tipobusca As String
    Private Sub FrmJanelaLocaliza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdsair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every text change, so each edit is checked. Only a full "CANCELA" or a numeric text
    ''' acts; any other text leaves the window open.
    ''' </summary>
    Private Sub CarbonFind1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CarbonFind1.TextChanged
        Dim nome As String
        nome = CarbonFind1.Text
        Select Case nome
            Case "CANCELA"
                Me.Close()
        End Select

        ' "CANCELA" is not numeric, so after the close above this block is skipped. The ID is
        ' passed on as the raw text, not converted to a number.
        If IsNumeric(CarbonFind1.Text) Then
            Dim IDselecionado As String
            IDselecionado = CarbonFind1.Text

            Select Case LCase(nomeform)

                Case LCase("FrmCadUsuarios")

                    ' posdestino must equal the string "0"; any other value skips the lookup.
                    If posdestino = CStr(0) Then
                        Select Case tipobusca
                            Case 3 'CADASTRO DO USUÁRIO
                                If FrmTelaPrincipal.JanelaCadastroUsuarios(IDselecionado) = True Then
                                    Me.Close()
                                    Exit Sub
                                End If
                        End Select
                    End If

                Case LCase("FrmCadFuncionarios")

                    If posdestino = CStr(0) Then
                        Select Case tipobusca
                            Case 5 'CADASTRO DO FUNCIONÁRIO
                                If FrmTelaPrincipal.JanelaCarregadadosFuncionario(IDselecionado) = True Then
                                    Me.Close()
                                    Exit Sub
                                End If
                            Case 8 'CARGA HORÁRIA DO EMPREGADO
                        End Select
                    End If

                Case LCase("FrmCadCargaHoraria")

                    If posdestino = CStr(0) Then

                        ' VB Select Case has no fall-through, so codes 5 and 8 match empty arms
                        ' and do nothing. Only 6 and 31 open the hour-control screen, and they
                        ' differ only in the second argument (0 versus 3).
                        Select Case tipobusca

                            Case 5 'CADASTRO DO FUNCIONÁRIO
                            Case 6 'CONTROLE DO EMPREGADO
                                If FrmTelaPrincipal.JanelaControleCargaHoraria(IDselecionado, 0, "") = True Then
                                    Me.Close()
                                    Exit Sub
                                End If
                            Case 8 'CARGA HORÁRIA DO EMPREGADO
                            Case 31 'CONTROLE DO PONTO
                                If FrmTelaPrincipal.JanelaControleCargaHoraria(IDselecionado, 3, "") = True Then
                                    Me.Close()
                                    Exit Sub
                                End If

                        End Select

                    End If

                Case LCase("FrmFerramentasdoPonto")

                    If posdestino = CStr(0) Then

                        ' Only code 30 acts here; codes 5, 6 and 8 match empty arms and leave the
                        ' window open.
                        Select Case tipobusca

                            Case 5 'CADASTRO DO FUNCIONÁRIO
                            Case 6 'CONTROLE DO EMPREGADO
                            Case 8 'CARGA HORÁRIA DO EMPREGADO
                            Case 30
                                If FrmTelaPrincipal.JanelaFerramentasdoPonto(IDselecionado, CStr(2), Date.MinValue) Then
                                    Me.Close()
                                    Exit Sub
                                End If

                        End Select

                    End If

                Case LCase("FrmRelatorioJornada")

                    If posdestino = CStr(0) Then

                        Select Case tipobusca
                            Case 5 'CADASTRO DO FUNCIONÁRIO
                                If FrmTelaPrincipal.JanelaCarregadadosFuncionario(IDselecionado) = True Then
                                    Me.Close()
                                    Exit Sub
                                End If
                            Case 8 'CARGA HORÁRIA DO EMPREGADO

                        End Select

                    End If

                Case LCase("FrmCadEmpresas"), LCase("FrmCadClientes"), LCase("FrmCadServicos"), LCase("FrmCadTurmas"), LCase("FrmJanelaAgendamento")

                    If posdestino = CStr(0) Then
                        ' aberta starts False, so a tipobusca with no matching arm leaves the
                        ' window open. The five forms listed above share this one code table.
                        Dim aberta As Boolean
                        Select Case tipobusca
                            Case 1 'CADASTRO DO CLIENTE
                                aberta = FrmTelaPrincipal.JanelaCarregadadoscliente(IDselecionado)
                            Case 4 'CADASTRO DO SERVIÇO
                                aberta = FrmTelaPrincipal.JanelaCarregadadosservico(IDselecionado)
                            Case 5 'CADASTRO DO FUNCIONÁRIO
                                aberta = FrmTelaPrincipal.JanelaCarregadadosFuncionario(IDselecionado)
                            Case 8 'CADASTRO DA EMPRESA
                                aberta = FrmTelaPrincipal.JanelaCadastroEmpresas(IDselecionado, False)
                            Case 19 'CADASTRO DA TURMA
                                aberta = FrmTelaPrincipal.JanelaCadastroTurmas(IDselecionado)
                        End Select
                        ' When the opener returns False the window stays open, and a further text
                        ' change can try another ID.
                        If aberta Then
                            Me.Close()
                            Exit Sub
                        End If
                    End If

            End Select

            Exit Sub
        End If

    End Sub
End Class
