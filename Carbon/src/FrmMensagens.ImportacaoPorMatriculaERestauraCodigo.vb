' Handlers and one parsing routine for the message form. The routine cuts a fixed-position punch
' line into fields, appends it as a row to a given ListView and returns a status code. The other
' members react to buttons, a checkbox, the results tree and the Escape key. Clicking a results
' node that reports an unregistered PIS opens the employee form with that PIS filled in. The
' restore button leads the user through InputBox prompts to recreate a record under a chosen code,
' after checking that no record already uses that code.
Imports System.Drawing.Printing
Imports zalratec

Partial Public Class FrmMensagens
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Parses marcacao by fixed 1-based positions and adds one ListViewItem with 11 columns to
    ''' sender. Returns -1 when the row was added, 2 when the date part is not a valid date, and 3
    ''' when a D/I record is too short to carry coordinates. No row is added on 2 or 3, so the
    ''' return code is the caller's only error signal.
    ''' </summary>
    Public Function enviarparalistatratardadospadraomatricula(sender As ListView, marcacao As String, codigofuncionario As String, serialrep As String, origem As Integer) As Integer
        Dim PIS As String
        Dim NSR As String
        Dim data As String
        Dim hora As String
        Dim paf As String
        Dim inicio As Integer = 0
        Dim fim As Integer = 0
        ' True only when origem is 9 and the line holds both "[" and "]"; it then decides where
        ' the coordinates are read from.
        Dim reg1510 As Boolean = False

        If origem = 9 Then
            ' InStr is 1-based and returns 0 when the text is absent, so inicio > 0 and fim > 0
            ' mean both brackets were found; their order is not checked.
            inicio = InStr(marcacao, "[")
            fim = InStr(marcacao, "]")
            If inicio > 0 And fim > 0 Then reg1510 = True
        End If
        Dim coordenadas As String = ""

        ' Fixed layout: PIS at 1-9, NSR is the single character at 10, date ddMMyyyy at 11-18,
        ' time HHmm at 19-22. Mid returns "" or a shorter string when marcacao is short, so no
        ' exception is raised here.
        PIS = Mid(marcacao, 1, 9)
        NSR = Mid(marcacao, 10, 1)
        data = Mid(marcacao, 11, 8)
        hora = Mid(marcacao, 19, 4)
        ' paf runs from position 31 to the end, so it also contains the regtipo, ADD and
        ' regtipoentrada characters read below.
        paf = Mid(marcacao, 31)
        serialrep = serialrep
        Dim regtipo As String = Mid(marcacao, 52, 1)
        Dim ADD As String = Mid(marcacao, 53, 2)
        Dim regtipoentrada As String = Mid(marcacao, 55, 1)

        ' An empty serial is replaced by 17 zeros so the serial column is never blank.
        If serialrep = "" Then
            serialrep = "00000000000000000"
        End If
        ' Coordinates are collected only for type D records, entry type I, or bracketed origem-9
        ' lines; otherwise coordenadas stays "".
        If regtipo = "D" Or regtipoentrada = "I" Or reg1510 Then
            If Not reg1510 Then

                ' Position 55 must exist and be followed by more data; a line of 55 characters or
                ' fewer is rejected with 3.
                If marcacao.Length <= 55 Then
                    Return 3
                End If

                ' Length is the total length minus 100, floored at 0. For example, a 160-character
                ' line gives the 60 characters starting at 55, while any line up to 100 characters
                ' gives "".
                coordenadas = Mid(marcacao, 55, Math.Max(0, Len(marcacao) - 100))
            Else
                ' Takes everything from the "[" to the end of the line, brackets included; for
                ' example, "...[x,y]" yields "[x,y]".
                coordenadas = Mid(marcacao, inicio, marcacao.Length - inicio + 1)

            End If
        End If


        ' ddMMyyyy becomes dd/MM/yyyy, and IsDate checks it with the current culture's date rules,
        ' so the result depends on the machine's day-month order.
        Dim dataformatada As String = Mid(data, 1, 2) & "/" & Mid(data, 3, 2) & "/" & Mid(data, 5, 4)
        If Not IsDate(dataformatada) Then
            Return 2
        Else
            ' HHmm becomes HH:mm; the time is not validated.
            Dim horaform As String = Mid(hora, 1, 2) & ":" & Mid(hora, 3, 2)
            Dim itemlist As New ListViewItem()

            itemlist.Text = PIS
            itemlist.SubItems.Add(NSR)
            itemlist.SubItems.Add(dataformatada)
            itemlist.SubItems.Add(horaform)
            itemlist.SubItems.Add(paf)
            itemlist.SubItems.Add(serialrep)
            itemlist.SubItems.Add(regtipo)
            itemlist.SubItems.Add(ADD)
            itemlist.SubItems.Add(regtipoentrada)
            itemlist.SubItems.Add(coordenadas)
            itemlist.SubItems.Add(codigofuncionario)

            sender.Items.Add(itemlist)
            Return -1

        End If
    End Function


    Private Sub CMdinicianovaimportacao_Click(sender As Object, e As EventArgs) Handles CMdinicianovaimportacao.Click

        ' Returns the form to its first step: the start frame and the AFD selection button are
        ' shown, and the results tree and this button are hidden.
        frameinicial.Visible = True
        resultados.Visible = False
        CMdinicianovaimportacao.Visible = False
        Cmdselecioneafd.Visible = True

    End Sub

    Private Sub chkselecionaperiodo_CheckedChanged(sender As Object, e As EventArgs) Handles chkselecionaperiodo.CheckedChanged
        ' The period frame is editable only while the checkbox is ticked.
        If chkselecionaperiodo.Checked = True Then
            frameperiodo.Enabled = True
        Else
            frameperiodo.Enabled = False
        End If
    End Sub

    Private Sub resultados_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles resultados.AfterSelect

    End Sub

    Private Sub resultados_Click(sender As Object, e As EventArgs) Handles resultados.Click

    End Sub

    Private Sub resultados_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles resultados.NodeMouseClick
        ' Only nodes whose text contains "Realizar Cadastro" act; the employee form is shown and
        ' put into new-record mode before the PIS is filled in.
        Dim resultado As String = e.Node.Text
        If InStr(resultado, "Realizar Cadastro") > 0 Then
            FrmCadFuncionarios.Show()
            FrmCadFuncionarios.Novoregistrofuncionario()
            Dim proc As Integer = InStr(resultado, "PIS não cadastrado:")
            If proc > 0 Then
                ' proc + 20 skips the 19-character label "PIS não cadastrado:" plus the next
                ' character, and the PIS is then cut at the first space. For example, "PIS não
                ' cadastrado: 12345678901 Realizar Cadastro" gives "12345678901". If no space
                ' follows the PIS, txtPIS is left empty.
                Dim linhacarregada As String = Mid(resultado, proc + 20)
                linhacarregada = linhacarregada.Trim
                Dim achou As Integer = InStr(linhacarregada, " ")
                If achou > 0 Then
                    linhacarregada = Mid(linhacarregada, 1, achou - 1)
                    FrmCadFuncionarios.txtPIS.Text = linhacarregada
                    FrmCadFuncionarios.Focus()
                End If
            End If
        End If

    End Sub



    Private Sub FrmMensagens_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyValue 27 is Escape; it only raises the gravacaocancelada flag and does nothing else
        ' here.
        If e.KeyValue = 27 Then gravacaocancelada = True

    End Sub

    Private Sub cmdrestaurafuncionarioexcluido_Click(sender As Object, e As EventArgs) Handles cmdrestaurafuncionarioexcluido.Click

        ' InputBox returns "" when the user cancels, which the last branches treat as a cancelled
        ' operation.
        Dim tiporegistro As String = InputBox("Selecione o tipo de Registro que deseja RESTAURAR O CÓDIGO excluído:" & vbCr & "1 - Funcionário" &
                                                "       4 - Produto" & vbCr & "2 - Cliente " &
                                                "            5 - Serviço " & vbCr & "3 - Mensalista " &
                                                " 6 - Carga Horária   7 - Empresa", nomeaplicativo)
        ' The choice is compared after trimming, but the cancel test below uses the raw text, so
        ' input of only spaces is reported as an invalid option rather than a cancellation.
        Dim tp As String = tiporegistro.Trim

        If tp = "1" Then 'HABILITAR FUNCIONARIO

            Dim codigonovofuncionario As String = InputBox("Digite o Código do Funcionário a ser Restaurado:", nomeaplicativo)
            ' IsNumeric accepts anything VB can read as a number, so signs and decimal separators
            ' also pass this check.
            If codigonovofuncionario = "" Or Not IsNumeric(codigonovofuncionario) Then
                FrmTelaPrincipal.StatusServidor.Text = "Operação Cancelada!"
                Exit Sub
            End If

            Dim novofuncionario As New Dadosfuncionarios

            ' A code that is already in use stops the restore, so an existing record is never
            ' overwritten.
            If novofuncionario.verificasecodigofuncionariosexiste(codigonovofuncionario, tipobasedados, ConexaoClienteCrypt) Then
                MsgBox("Já Existe funcionario Cadastrado com este código!", vbInformation, nomeaplicativo)
                Exit Sub


            End If

            Dim NomeNovoFuncionario As String = InputBox("Digite o NOME DO funcionario:", nomeaplicativo)
            ' A blank name is replaced by a fixed placeholder so the record still has a name.
            If NomeNovoFuncionario.Trim = "" Then NomeNovoFuncionario = "NOME NAO ESPECIFICADO - REGISTRO RESTAURADO"

            Dim FuncionarioNovoObj As New Dadosfuncionarios.funcionariosObj

            FuncionarioNovoObj.codigo = codigonovofuncionario
            FuncionarioNovoObj.nome = NomeNovoFuncionario
            FuncionarioNovoObj.datacadastro = Format(Now, "dd/MM/yyyy")
            FuncionarioNovoObj.ativo = True

            ' Gravarfuncionarios signals success by returning a numeric string; any other text is
            ' treated as the error message and shown in the main window's status bar.
            Dim resultadogravado As String = novofuncionario.Gravarfuncionarios(FuncionarioNovoObj, tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(resultadogravado) Then
                ' On success the main window loads the restored employee.
                FrmTelaPrincipal.JanelaCarregadadosFuncionario(codigonovofuncionario)
                MsgBox("Código de Registro restaurado com Sucesso!", vbInformation, nomeaplicativo)
                Exit Sub
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Erro ao recuperar código de cadastro! " & resultadogravado
                Exit Sub
            End If

        ElseIf tp = "2" Then
            ' cliente
            Dim codigonovocliente As String = InputBox("Digite o Código do Cliente a ser Restaurado:", nomeaplicativo)
            If codigonovocliente = "" Or Not IsNumeric(codigonovocliente) Then
                FrmTelaPrincipal.StatusServidor.Text = "Operação Cancelada!"
                Exit Sub
            End If

            Dim novoCliente As New Dadosclientes

            If novoCliente.verificasecodigoclientesexiste(codigonovocliente, tipobasedados, ConexaoClienteCrypt) Then
                MsgBox("Já Existe Cliente Cadastrado com este código!", vbInformation, nomeaplicativo)
                Exit Sub
            End If

            Dim razaosocial As String = InputBox("Digite o NOME DO CLIENTE:", nomeaplicativo)
            If razaosocial.Trim = "" Then razaosocial = "NOME NAO ESPECIFICADO - REGISTRO RESTAURADO"

            Dim ClienteNovoObj As New Dadosclientes.clientesObj

            ClienteNovoObj.codigo = codigonovocliente
            ClienteNovoObj.razaosocial = razaosocial
            ClienteNovoObj.datacadastro = Format(Now, "dd/MM/yyyy")
            ClienteNovoObj.ativo = True

            Dim resultadogravado As String = novoCliente.Gravarclientes(ClienteNovoObj, tipobasedados, ConexaoClienteCrypt)
            ' Uses the same success test as for employees, but clients are not opened in the main
            ' window afterwards.
            If IsNumeric(resultadogravado) Then
                MsgBox("Código de Registro restaurado com Sucesso!", vbInformation, nomeaplicativo)
                Exit Sub
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Erro ao recuperar código de cadastro! " & resultadogravado
                Exit Sub
            End If

        ElseIf tp = "3" Then
            ' mensalista
            Dim codigonovomensalista As String = InputBox("Digite o Código do mensalista a ser Restaurado:", nomeaplicativo)
            If codigonovomensalista = "" Or Not IsNumeric(codigonovomensalista) Then
                FrmTelaPrincipal.StatusServidor.Text = "Operação Cancelada!"
                Exit Sub
            End If

            Dim novomensalista As New Dadosmensalistas

            ' Types 3 to 7 repeat the same code validation and duplicate check, each against its
            ' own data class.
            If novomensalista.verificasecodigomensalistasexiste(codigonovomensalista, tipobasedados, ConexaoClienteCrypt) Then
                MsgBox("Já Existe Mensalista Cadastrado com este código!", vbInformation, nomeaplicativo)
                Exit Sub
            End If

            Dim nomementalista As String = InputBox("Digite o NOME DO MENSALISTA:", nomeaplicativo).Trim
            If nomementalista = "" Then nomementalista = ""

            MsgBox("Código de Registro restaurado com Sucesso!", vbInformation, nomeaplicativo)
            Exit Sub
        ElseIf tp = "4" Then
            ' produto
            Dim codigonovoproduto As String = InputBox("Digite o Código do PRODUTO a ser Restaurado:", nomeaplicativo)
            If codigonovoproduto = "" Or Not IsNumeric(codigonovoproduto) Then
                FrmTelaPrincipal.StatusServidor.Text = "Operação Cancelada!"
                Exit Sub
            End If

            Dim novoproduto As New Dadosprodutos

            If novoproduto.verificasecodigoprodutosexiste(codigonovoproduto, tipobasedados, ConexaoClienteCrypt) Then
                MsgBox("Já Existe Produto Cadastrado com este código!", vbInformation, nomeaplicativo)
                Exit Sub


            End If

            Dim nomeproduto As String = InputBox("Digite o NOME DO PRODUTO:", nomeaplicativo).Trim
            If nomeproduto = "" Then nomeproduto = ""

            MsgBox("Código de Registro restaurado com Sucesso!", vbInformation, nomeaplicativo)
            Exit Sub
        ElseIf tp = "5" Then
            ' serviço
            Dim codigonovoservico As String = InputBox("Digite o Código do Serviço a ser Restaurado:", nomeaplicativo)
            If codigonovoservico = "" Or Not IsNumeric(codigonovoservico) Then
                FrmTelaPrincipal.StatusServidor.Text = "Operação Cancelada!"
                Exit Sub
            End If

            Dim novoservico As New Dadosservicos

            If novoservico.verificasecodigoservicosexiste(codigonovoservico, tipobasedados, ConexaoClienteCrypt) Then
                MsgBox("Já Existe Serviço Cadastrado com este código!", vbInformation, nomeaplicativo)
                Exit Sub


            End If

            Dim novonomeservico As String = InputBox("Digite o NOME DO SERVIÇO:", nomeaplicativo).Trim
            If novonomeservico = "" Then novonomeservico = ""

            MsgBox("Código de Registro restaurado com Sucesso!", vbInformation, nomeaplicativo)
            Exit Sub
        ElseIf tp = "6" Then
            ' carga horaria 
            Dim codigonovocargah As String = InputBox("Digite o Código da Carga Horária a ser Restaurada:", nomeaplicativo)
            If codigonovocargah = "" Or Not IsNumeric(codigonovocargah) Then
                FrmTelaPrincipal.StatusServidor.Text = "Operação Cancelada!"
                Exit Sub
            End If

            Dim novocargah As New Dadoscargahorarias

            If novocargah.verificasecodigocargahorariasexiste(codigonovocargah, tipobasedados, ConexaoClienteCrypt) Then
                MsgBox("Já Existe Carga Horária Cadastrada com este código!", vbInformation, nomeaplicativo)
                Exit Sub


            End If

            ' The prompts for carga horária and empresa (6 and 7) pre-fill a default name in the
            ' InputBox.
            Dim nomecargah As String = InputBox("Digite o NOME PARA CARGA HORÁRIA:", nomeaplicativo, "CARGA HORÁRIA RESTAURADA").Trim
            If nomecargah = "" Then nomecargah = ""

            MsgBox("Código de Registro restaurado com Sucesso!", vbInformation, nomeaplicativo)
            Exit Sub
        ElseIf tp = "7" Then

            ' empresa
            Dim codigonovaemp As String = InputBox("Digite o Código da Empresa a ser Restaurado:", nomeaplicativo)
            If codigonovaemp = "" Or Not IsNumeric(codigonovaemp) Then
                FrmTelaPrincipal.StatusServidor.Text = "Operação Cancelada!"
                Exit Sub
            End If

            Dim novaemp As New Dadosempresas

            If novaemp.verificasecodigoempresasexiste(codigonovaemp, tipobasedados, ConexaoClienteCrypt) Then
                MsgBox("Já Existe Empresa Cadastrada com este código!", vbInformation, nomeaplicativo)
                Exit Sub



            End If

            Dim NovoNomeEmpresa As String = InputBox("Digite o NOME PARA EMPRESA:", nomeaplicativo, "EMPRESA RESTAURADA").Trim
            If NovoNomeEmpresa = "" Then NovoNomeEmpresa = ""

            MsgBox("Código de Registro restaurado com Sucesso!", vbInformation, nomeaplicativo)
            Exit Sub
        ElseIf tiporegistro = "" Then
            FrmTelaPrincipal.StatusServidor.Text = "Operação Cancelada!"
            Exit Sub
        Else
            MsgBox("Opção Inválida: " & tiporegistro & vbCr & "Operação Cancelada!")
            Exit Sub

        End If


    End Sub



    Private Sub Cmdsincronizaoffline_Click(sender As Object, e As EventArgs) Handles Cmdsincronizaoffline.Click
        ' The button only triggers Verificamarcacoesrealizadasoffline, and all of its work happens
        ' there.
        Verificamarcacoesrealizadasoffline()
    End Sub

End Class
