' Saves, edits and deletes employee records from the form's fields, and handles the employee's
' photo and fingerprint capture. SalvarRegistroFuncionario copies the controls into a zalratec
' funcionariosObj and either inserts it under the next free code or updates it. Which one depends
' on whether lblcodigo holds a number and whether Lblstatusfunc reads "Modificando Registro"; that
' label, together with TravarTxts and DesTravarTxts, is the form's read-only/edit state. The
' capture and schedule actions call the save first whenever no numeric code exists yet. For the
' Nitgen reader, any template already stored under the employee code is removed from listSearchDB
' and m_IndexSearch before a new capture.
Imports System.Data.OleDb
Imports System.Drawing.Image
Imports System.Data.Odbc
Imports zalratec

Imports NITGEN.SDK.NBioBSP
Imports DPUruNet

Partial Public Class FrmCadFuncionarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after a successful insert or update. It returns False on validation
    ''' failure, on a failed write, when the user declines a duplicate CPF or PIS (Exit Function
    ''' leaves the Boolean default), and when it only switches the form into edit mode.
    ''' </summary>
    Private Function SalvarRegistroFuncionario() As Boolean

        epErro.Clear()

        If (txtnome.Text.Trim = "") Then
            epErro.SetError(txtnome, "Digite ao menos o nome do Funcionário para salvar o registro!")

            Return False
        End If

        ' An empty company code is written back into the textbox as 1 before the record is built,
        ' so the saved record and the form both show company 1.
        If (txtcodempresa.Text = "") Then
            txtcodempresa.Text = 1
        End If

        Dim dadosfuncionario As zalratec.Dadosfuncionarios.funcionariosObj = New zalratec.Dadosfuncionarios.funcionariosObj

        dadosfuncionario.datacadastro = lbldatacadastro.Text

        dadosfuncionario.barras = txtbarras.Text.Trim

        dadosfuncionario.nome = txtnome.Text.Trim

        dadosfuncionario.cpf = txtcpf.Text.Trim

        dadosfuncionario.rg = txtrg.Text.Trim

        dadosfuncionario.cargo = txtcargo.Text.Trim

        ' The sector is cut to its first 50 characters before trimming.
        dadosfuncionario.setor = Mid(combosetor.Text, 1, 50).Trim

        dadosfuncionario.nascimento = txtnascimento.Text.Trim

        dadosfuncionario.ctps = txtctps.Text.Trim

        If optativo0.Checked Then
            dadosfuncionario.ativo = True
        Else
            dadosfuncionario.ativo = False
        End If

        dadosfuncionario.cep = txtcep.Text.Trim

        dadosfuncionario.estado = comboestado.Text.Trim

        dadosfuncionario.logradouro = txtlogradouro.Text.Trim

        dadosfuncionario.numero = txtnumero.Text.Trim

        dadosfuncionario.complemento = txtcomplemento.Text.Trim

        dadosfuncionario.municipio = txtmunicipio.Text.Trim

        dadosfuncionario.codmunicipio = txtcodmunicipio.Text.Trim

        dadosfuncionario.bairro = txtbairro.Text

        dadosfuncionario.banco = txtbanco.Text.Trim

        dadosfuncionario.codigobanco = txtcodbanco.Text.Trim

        dadosfuncionario.agencia = txtagencia.Text.Trim

        dadosfuncionario.conta = txtconta.Text.Trim

        ' Field 23 also carries the schooling chosen in Comboescolaridade, as
        ' PreenchedadosFuncionarios reads it back.
        dadosfuncionario.operacao = If(Comboescolaridade.SelectedIndex >= 0, CStr(Comboescolaridade.SelectedIndex), txtoperacao.Text.Trim)

        dadosfuncionario.salario = txtsalario.Text.Trim

        If chkdemitido.Checked Then
            dadosfuncionario.demitido = True
        Else
            dadosfuncionario.demitido = False
        End If

        dadosfuncionario.datademitido = txtdatademitido.Text.Trim

        dadosfuncionario.PIS = txtPIS.Text.Trim

        dadosfuncionario.PASEP = txtPASEP.Text.Trim

        dadosfuncionario.conjuge = txtconjuge.Text.Trim

        dadosfuncionario.nascimento2 = txtnascimento2.Text.Trim

        dadosfuncionario.filhos = txtfilhos.Text.Trim

        dadosfuncionario.nomefilho = txtnomefilho.Text.Trim

        dadosfuncionario.telefone = txttelefone.Text.Trim

        dadosfuncionario.celular = txtcelular.Text.Trim

        dadosfuncionario.email = txtemail.Text.Trim

        If chkenviaconfirmacao.Checked Then
            dadosfuncionario.email2 = txtconfirmaemail.Text.Trim
        Else
            dadosfuncionario.email2 = ""
        End If

        ' The four overtime flags start False and each one is then set from its own checkbox.
        dadosfuncionario.he01 = False

        dadosfuncionario.he02 = False

        dadosfuncionario.he03 = False

        dadosfuncionario.he04 = False

        If chkhe01.Checked Then
            dadosfuncionario.he01 = True
        Else
            dadosfuncionario.he01 = False
        End If

        dadosfuncionario.iniciohe01 = txtiniciohe01.Text.Trim

        dadosfuncionario.fimhe01 = txtfimhe01.Text.Trim

        If chkhe02.Checked Then
            dadosfuncionario.he02 = True
        Else
            dadosfuncionario.he02 = False
        End If

        dadosfuncionario.iniciohe02 = txtiniciohe02.Text.Trim

        dadosfuncionario.fimhe02 = txtfimhe02.Text.Trim

        If chkhe03.Checked Then
            dadosfuncionario.he03 = True
        Else
            dadosfuncionario.he03 = False
        End If

        dadosfuncionario.iniciohe03 = txtiniciohe03.Text.Trim

        dadosfuncionario.fimhe03 = txtfimhe03.Text.Trim

        If chkhe04.Checked Then
            dadosfuncionario.he04 = True
        Else
            dadosfuncionario.he04 = False
        End If

        ' Fields 47 and 48 carry the sex and experience options, as PreenchedadosFuncionarios
        ' reads them back.
        dadosfuncionario.iniciohe04 = If(OptSexoF.Checked, "F", If(OptSexoO.Checked, "O", "M"))

        ' The experience option is stored as "1", "2" or "3", with "0" when none of the three is
        ' checked.
        dadosfuncionario.fimhe04 = If(optexperiencia1.Checked, "1", If(optexperiencia2.Checked, "2", If(optexperiencia3.Checked, "3", "0")))

        dadosfuncionario.percentual01 = txtpercentual01.Text.Trim

        dadosfuncionario.percentual02 = txtpercentual02.Text.Trim

        dadosfuncionario.percentual03 = txtpercentual03.Text.Trim

        dadosfuncionario.percentual04 = txtpercentual04.Text.Trim

        dadosfuncionario.codexterno = txtcodexterno.Text.Trim

        dadosfuncionario.afastado = chkafastado.Checked

        dadosfuncionario.dataafastado = txtdataafastado.Text.Trim

        dadosfuncionario.motivoafastado = txtmotivo.Text.Trim

        dadosfuncionario.codempresa = txtcodempresa.Text.Trim

        ' An empty workload code is replaced by 0 on the label itself, so the record never gets an
        ' empty value there.
        If lblcodigocarga.Text.Trim = "" Then
            lblcodigocarga.Text = 0
        End If

        dadosfuncionario.cargahoraria = lblcodigocarga.Text.Trim

        ' A non-numeric pre-marked code is stored as 0 instead of raising a conversion error.
        If IsNumeric(lblcodigoassinalados.Text) Then
            dadosfuncionario.preassinalado = CInt(lblcodigoassinalados.Text)
        Else
            dadosfuncionario.preassinalado = 0
        End If

        dadosfuncionario.vale = chkvale.Checked

        dadosfuncionario.folga = txtfolga.Text

        dadosfuncionario.periculosidade = txtpericulosidade.Text

        dadosfuncionario.insalubridade = txtinsalubridade.Text

        ' The salary type defaults to 0, and each checked option overwrites it in turn, so the
        ' last checked option in the order 0 to 4 decides the value.
        dadosfuncionario.tiposalario = 0

        If opttiposalario0.Checked Then
            dadosfuncionario.tiposalario = 0
        End If

        If opttiposalario1.Checked Then
            dadosfuncionario.tiposalario = 1
        End If

        If opttiposalario2.Checked Then
            dadosfuncionario.tiposalario = 2
        End If

        If opttiposalario3.Checked Then
            dadosfuncionario.tiposalario = 3
        End If

        If opttiposalario4.Checked Then
            dadosfuncionario.tiposalario = 4
        End If

        dadosfuncionario.jornada = txtjornada.Text

        dadosfuncionario.obs = txtobs.Text.Trim

        dadosfuncionario.impressaodigital = txtimpressaodigital.Text

        ' A non-numeric code means the record has never been saved, so this branch inserts a new
        ' one.
        If Not IsNumeric(lblcodigo.Text) Then

            'Pega proximo código
            Dim num As Integer

            ' An existing CPF or PIS does not block the save. The user sees the count of matching
            ' records and can go on, and "No" is the default button.
            If txtcpf.Text.Trim <> "" Then
                Dim registros As Integer
                registros = classebuscafuncionarios.verificaquantoscpfscadastrados(txtcpf.Text, tipobasedados, ConexaoClienteCrypt)

                If registros > 0 Then
                    If MsgBox("Existe(m) " & registros & " registro(s) contendo o mesmo CPF!" & vbCrLf & "Deseja Continuar mesmo assim?", vbQuestion + vbDefaultButton2 + vbYesNo, nomeaplicativo) = vbNo Then Exit Function
                End If

            End If

            If txtPIS.Text.Trim <> "" Then
                Dim registros As Integer
                registros = classebuscafuncionarios.verificaquantospiscadastrados(txtPIS.Text, tipobasedados, ConexaoClienteCrypt)

                If registros > 0 Then
                    If MsgBox("Existe(m) " & registros & " registro(s) contendo o mesmo PIS!" & vbCrLf & "Deseja Continuar mesmo assim?", vbQuestion + vbDefaultButton2 + vbYesNo, nomeaplicativo) = vbNo Then Exit Function
                End If

            End If

            ' The new code is the highest stored code plus one. The insert happens only when the
            ' result is at least 1; otherwise control falls through to the edit-state check below.
            num = classebuscafuncionarios.RetornaMaiorcodigoCadastradoFuncionarios(tipobasedados, ConexaoClienteCrypt) 'descobre o último cadastro pelo código armazenado no banco de dados

            num = num + 1

            If num >= 1 Then

                dadosfuncionario.codigo = num

                ' With no PIS typed, a placeholder is built from the code. For example, code 7
                ' gives "0007", which has fewer than 12 characters, so it is reformatted through
                ' Format(7, "0000000000#") into "00000000007".
                If txtPIS.Text.Trim = "" Then
                    txtPIS.Text = "000" & num
                End If

                ' With no barcode typed, the barcode defaults to the new code.
                If txtbarras.Text.Trim = "" Then
                    txtbarras.Text = num
                End If

                If (txtPIS.Text.Length < 12) Then
                    txtPIS.Text = Format(Convert.ToDouble(txtPIS.Text), "0000000000#")
                End If

                ' Barcode and PIS are copied again because the two lines above may have filled
                ' them in after the object was first loaded.
                dadosfuncionario.barras = txtbarras.Text
                dadosfuncionario.PIS = txtPIS.Text

                Dim result As String

                result = classebuscafuncionarios.Gravarfuncionarios(dadosfuncionario, tipobasedados, ConexaoClienteCrypt)

                ' A numeric result from Gravarfuncionarios counts as success. Any other text is
                ' shown unchanged on the main window's status bar.
                If IsNumeric(result) Then

                    Text = "Cadastro de Funcionários - " & txtnome.Text

                    ' The label now holds the code, so later saves and captures take the update
                    ' path instead of inserting again.
                    lblcodigo.Text = num

                    Lblstatusfunc.Text = "Somente Leitura"

                    TravarTxts(Me)

                    FrmTelaPrincipal.StatusServidor.Text = "Funcionário Cadastrado com Sucesso!"

                    Return True
                Else
                    FrmTelaPrincipal.StatusServidor.Text = result

                    Return False
                End If

            End If

        End If

        ' A saved record is updated only while the form is in edit mode. In read-only mode, the
        ' first call just unlocks the fields and returns False, so a second save is needed to
        ' write anything.
        If Lblstatusfunc.Text = "Modificando Registro" Then
            'se for modificacao

            dadosfuncionario.codigo = CInt(lblcodigo.Text)

            ' PIS and barcode get the same defaults and padding as in the insert path, this time
            ' built from the existing code.
            If txtPIS.Text.Trim = "" Then
                txtPIS.Text = "000" + lblcodigo.Text

            End If

            If txtbarras.Text.Trim = "" Then
                txtbarras.Text = lblcodigo.Text

            End If

            If (txtPIS.Text.Length < 12) Then
                txtPIS.Text = Format(Convert.ToDouble(txtPIS.Text), "0000000000#")
            End If

            dadosfuncionario.barras = txtbarras.Text
            dadosfuncionario.PIS = txtPIS.Text

            Dim result As String

            result = classebuscafuncionarios.Atualizarfuncionarios(dadosfuncionario, tipobasedados, ConexaoClienteCrypt)

            If IsNumeric(result) Then

                Text = "Cadastro de Funcionários - " & txtnome.Text

                FrmTelaPrincipal.StatusServidor.Text = "Registro de Funcionário Alterado com Sucesso!"

                ' A failed offline update only changes the status text and colour; the method
                ' still returns True because the main update succeeded.
                If AtualizaInformacaoFuncionarionaBaseOffline(dadosfuncionario.codigo) Then

                    FrmTelaPrincipal.StatusServidor.ForeColor = Color.Green
                Else
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Atualizar base de dados de funcionários Offline"

                    FrmTelaPrincipal.StatusServidor.ForeColor = Color.Red
                End If

                Lblstatusfunc.Text = "Somente Leitura"

                TravarTxts(Me)

                Return True
            Else
                FrmTelaPrincipal.StatusServidor.Text = result

                Return False
            End If
        Else

            Lblstatusfunc.Text = "Modificando Registro"

            DesTravarTxts(Me)

            txtnome.Focus()

            Return False

        End If
    End Function

    ''' <summary>
    ''' Deleting needs permission 60. A user without permission 127 may also delete only records
    ''' whose company code equals the logged-in user's company.
    ''' </summary>
    Private Sub CmdExcluir_Click(sender As System.Object, e As System.EventArgs) Handles CmdExcluir.Click

        If verificaseusuariotempermissao(60) = False Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

            Exit Sub
        End If

        If verificaseusuariotempermissao(127) = False Then

            If (EmpresaUsuarioLogado <> txtcodempresa.Text) Then
                MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!" & vbCr & _
                "EMPRESA PERMITIDA AO USUÁRIO NÃO É A MESMA DO REGISTRO ATUAL!", vbInformation, "ACESSO NEGADO!")

                Exit Sub
            End If

        End If

        ' The status label shows the delete state while the confirmation is open, and goes back to
        ' read-only if the user cancels.
        Lblstatusfunc.Text = "Excluindo Registro"

        If MsgBox("Deseja Realmente Excluir o Registro " & lblcodigo.Text & " ?" & Chr(13) & txtnome.Text, _
        MsgBoxStyle.Question + vbYesNo, nomeaplicativo) = vbNo Then

            Lblstatusfunc.Text = "Somente Leitura"

            Return
        End If

        ' The result of the record deletion is not checked. The photo of type 2 is deleted next,
        ' its outcome only picks the status message, and both outcomes reset the form through
        ' Novoregistrofuncionario.
        classebuscafuncionarios.Excluirfuncionarios(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)

        If classebuscafotos.Excluirfotos(2, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) Then
            FrmTelaPrincipal.StatusServidor.Text = "Foto e Registro Excluídos com Sucesso!"

            Novoregistrofuncionario()
        Else

            FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"
            Novoregistrofuncionario()

        End If


    End Sub

    Private Sub CmdModificar_Click(sender As System.Object, e As System.EventArgs) Handles CmdModificar.Click

        modificaregistrofuncionarios(False)
    End Sub

    ''' <summary>
    ''' When capturandodigital is True, the permission 60 check is skipped, but the company check
    ''' for users without permission 127 still applies before the fields are unlocked.
    ''' </summary>
    Public Sub modificaregistrofuncionarios(ByVal capturandodigital As Boolean)
        epErro.Clear()

        If capturandodigital = False Then

            If verificaseusuariotempermissao(60) = False Then

                MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

                Exit Sub
            End If

        End If

        If verificaseusuariotempermissao(127) = False Then

            If (EmpresaUsuarioLogado <> txtcodempresa.Text) Then
                MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!" & vbCr & _
                "EMPRESA PERMITIDA AO USUÁRIO NÃO É A MESMA DO REGISTRO ATUAL!", vbInformation, "ACESSO NEGADO!")

                Exit Sub
            End If

        End If

        Lblstatusfunc.Text = "Modificando Registro"

        DesTravarTxts(Me)

        txtnome.Focus()

    End Sub

    ''' <summary>
    ''' An unsaved record is saved first, and the result is ignored. The schedule panel then opens
    ''' and the fields are unlocked either way.
    ''' </summary>
    Private Sub CmdcontroledeCargaHoraria_Click(sender As System.Object, e As System.EventArgs) Handles CmdcontroledeCargaHoraria.Click

        If IsNumeric(lblcodigo.Text) = False Then

            SalvarRegistroFuncionario()
        End If

        Visualizandoescala()

        DesTravarTxts(Me)

    End Sub

    ''' <summary>
    ''' Shows the workload and schedule-choice frames, and hides the address and command frames,
    ''' after refreshing the schedule name and colour.
    ''' </summary>
    Public Sub Visualizandoescala()

        VerificaNomeeCorEscala()

        framecargahoraria.Visible = True

        frameendereco.Visible = False

        framecomandos.Visible = False

        frameescolhecarga.Visible = True

    End Sub

    Private Sub Piccarregafoto_Click(sender As System.Object, e As System.EventArgs) Handles Piccarregafoto.Click

        CarregafotofuncionarioNova()

    End Sub

    ''' <summary>
    ''' Loads photo type 2 for the current code. A null or empty byte array leaves the picture
    ''' unchanged.
    ''' </summary>
    Private Sub CarregafotofuncionarioNova()

        Dim ImageData As Byte()

        Dim DadosFotos As New zalratec.DadosFotos()

        ImageData = DadosFotos.RetornaFotoServidorAsByte(lblcodigo.Text, 2, tipobasedados, ConexaoClienteCrypt)

        If IsNothing(ImageData) = False Then
            If ImageData.Length > 0 Then
                Dim resultadoimage As Object
                ' The bytes go through Base64 and back before being turned into an image, so the
                ' image is built from an equal copy of the stored bytes.
                resultadoimage = convertbytetoimage(ConvertBase64ToByteArray(Convert.ToBase64String(ImageData, 0, ImageData.Length)))
                PicFoto.Image = resultadoimage
            End If
        End If
    End Sub

    ''' <summary>
    ''' The picture box is cleared as soon as the user confirms, but the local copy of the photo is
    ''' removed only when the server deletion reports True.
    ''' </summary>
    Private Sub Picexcluifoto_Click(sender As System.Object, e As System.EventArgs) Handles Picexcluifoto.Click
        If MsgBox("Deseja Excluir a foto atual?", vbYesNo + vbQuestion, nomeaplicativo) = MsgBoxResult.No Then Exit Sub
        PicFoto.Image = Nothing

        Dim DadosFotos As New zalratec.DadosFotos()

        If DadosFotos.Excluirfotos(2, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) = True Then
            ' apaga foto antiga local
            ApagaFotoLocalJanela(lblcodigo.Text, PicFoto, 2)
        End If
    End Sub

#Region "Parte Nova Codigo Impressao Nitgen"

    ''' <summary>
    ''' Returns the index of the last row in listSearchDB whose first column, read as UInt32, equals
    ''' the code. Int normalises the code first, so "0012" matches a row holding "12". No match, or
    ''' any conversion error such as a non-numeric code, gives -1.
    ''' </summary>
    Public Function verificaseexisteimpressao(ByVal codigo As String) As Integer
        Try
            codigo = Int(codigo)
            Dim i As Integer

            For i = listSearchDB.Items.Count - 1 To 0 Step -1

                If CStr(Convert.ToUInt32(listSearchDB.Items(i).Text)) = codigo Then
                    Return i
                End If

            Next

            Return -1

        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' The row at posicao is selected in addition to any rows already selected, and every selected
    ''' row is then removed from the search index.
    ''' </summary>
    Private Sub excluirimpressao(ByVal posicao As Integer)

        Dim Score As Byte
        Dim ReturnVal As UInt32

        Dim id As UInteger
        Dim fIndex As Byte

        ReturnVal = Convert.ToUInt32(0)

        Dim resultadoexclusao As Boolean = True

        If listSearchDB.Items.Count > 0 Then
            If posicao >= 0 Then
                listSearchDB.Items(posicao).Selected = True
            End If

            If (listSearchDB.SelectedItems.Count > 0) Then

                ' Each row supplies the id, score and finger index that m_IndexSearch.RemoveData
                ' needs. Any nonzero return stops the loop and leaves all rows in the list.
                For i As Integer = (listSearchDB.SelectedItems.Count - 1) To 0 Step -1

                    id = Convert.ToUInt32(listSearchDB.SelectedItems(i).Text)
                    Score = Convert.ToByte(listSearchDB.SelectedItems(i).SubItems(1).Text)
                    fIndex = Convert.ToByte(listSearchDB.SelectedItems(i).SubItems(2).Text)

                    ReturnVal = m_IndexSearch.RemoveData(id, Score, fIndex)

                    If ReturnVal.ToString() <> 0 Then
                        resultadoexclusao = False
                        Exit For
                    End If

                Next

                ' Rows are removed from the list only after every index removal succeeded. Going
                ' from the last selected row down keeps the remaining positions valid while items
                ' disappear.
                If resultadoexclusao = True Then

                    For i As Integer = (listSearchDB.SelectedItems.Count - 1) To 0 Step -1
                        listSearchDB.SelectedItems(i).Remove()

                    Next

                    FrmTelaPrincipal.StatusServidor.Text = "Impressão Removida com Sucesso"
                Else
                    FrmTelaPrincipal.StatusServidor.Text = "ERRO LEITOR: " & ReturnVal
                    Exit Sub
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes any template already registered under this code, saves the employee if needed, then
    ''' captures and stores a new fingerprint.
    ''' </summary>
    Private Sub IncluirimpressaofuncionarioNitgen(ByVal codigo As String)

        'verifica se esta cadastrada

        Dim posica As Integer
        posica = verificaseexisteimpressao(codigo)

        If posica >= 0 Then
            If MsgBox("Já existe Impressão Cadastrada com este Código (" & codigo & ") !" & Chr(13) & "Deseja continuar excluindo a Impressão Existente ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo) = vbNo Then
                MsgBox("Operação de Exclusão de Impressão Cancelada!", vbInformation, nomeaplicativo)

                Exit Sub
            End If

            txtimpressaodigital.Text = ""

            'esta cadastrada, limpa
            Dim posicaanterior As Integer
            ' Deletion repeats until no row matches the code. If the same position is found again,
            ' the removal failed, and the method exits without capturing, so the loop cannot spin
            ' forever.
            While posica >= 0
                posicaanterior = posica
                excluirimpressao(posica)
                posica = verificaseexisteimpressao(codigo)
                If posica = posicaanterior Then Exit Sub
            End While

        End If

        ' A non-numeric code means the record is unsaved; after a successful save, the new code is
        ' read back from lblcodigo.
        If IsNumeric(codigo) = False Then
            If SalvarRegistroFuncionario() = False Then
                FrmTelaPrincipal.StatusServidor.Text = "Não foi possível salvar o registro do funcionário!"
                Exit Sub
            End If

            codigo = lblcodigo.Text()

        End If

        If IsNumeric(codigo) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Salve o registro do funcionário!"
            Exit Sub
        End If

        ' Only after a successful capture are the status icons switched and the template saved
        ' locally. The FIR buffers are then cleared so the next capture starts empty.
        If capturaimpressaonitgen(Int(codigo)) Then

            piccapturada.Visible = True
            picnaocapturada.Visible = False
            picexcluiimpressao.Visible = True

            salvaimpressaobancodedadoslocal()

            m_biFIR = Nothing
            m_textFIR = Nothing
            m_hNewFIR = Nothing

        Else

            MsgBox("Impressão Digital NÃO Capturada!", vbInformation, nomeaplicativo)

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Needs permission 90. An unsaved record is saved first without checking the result, so the
    ''' code passed to the reader may still be non-numeric.
    ''' </summary>
    Private Sub cmdimpressaodigital_Click(sender As System.Object, e As System.EventArgs) Handles cmdimpressaodigital.Click

        piccapturada.Visible = False

        picnaocapturada.Visible = False

        If verificaseusuariotempermissao(90) = False Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")

            Exit Sub
        End If


        If IsNumeric(lblcodigo.Text) = False Then
            SalvarRegistroFuncionario()
        End If

        Dim retornotipoleitor As Integer

        ' Configuration option "02" selects the reader: 1 is Nitgen, 2 is DigitalPersona, 3 opens
        ' the same capture form in mode 3, and any other value only shows a message.
        retornotipoleitor = Configuracoes.Retorna_opcaoint_padrao("02", App_Path())

        If retornotipoleitor = 1 Then

            ' The Nitgen reader and its template database load once, guarded by leitoriniciado,
            ' and are reused for later captures.
            If leitoriniciado = False Then
                inicialeitornitgen()

                carregabancodedadosnitgen(True)

                leitoriniciado = True

            End If

            IncluirimpressaofuncionarioNitgen(lblcodigo.Text)

        ElseIf retornotipoleitor = "2" Then

            Try

                ' The ComboBox is never shown. It only lists reader serial numbers so that the
                ' first detected reader becomes CurrentReader.
                Dim leitordigitalpersona As New System.Windows.Forms.ComboBox

                _readers = ReaderCollection.GetReaders()

                For Each Reader As Reader In _readers
                    leitordigitalpersona.Items.Add(Reader.Description.SerialNumber)
                Next

                If leitordigitalpersona.Items.Count > 0 Then
                    leitordigitalpersona.SelectedIndex = 0
                    CurrentReader = _readers(leitordigitalpersona.SelectedIndex)
                    FrmTelaPrincipal.StatusServidor.Text = "SENSOR DIGITAL PERSONA CONECTADO!"

                    frmcapturadigitalpersona.IniciaTelaCapturaDigitalCarbon(2, lblcodigo.Text, txtnome.Text, 1)

                    frmcapturadigitalpersona.Show()
                Else
                    FrmTelaPrincipal.StatusServidor.Text = "SENSOR DIGITAL PERSONA NÃO CONECTADO!"
                End If

            Catch ex As Exception
                FrmTelaPrincipal.StatusServidor.Text = "ERRO AO INICIAR SENSOR DIGITAL PERSONA!"
            End Try

        ElseIf retornotipoleitor = 3 Then

            frmcapturadigitalpersona.IniciaTelaCapturaDigitalCarbon(3, lblcodigo.Text, txtnome.Text, 1)

            frmcapturadigitalpersona.Show()


        Else
            MsgBox("Não Há Leitor Biométrico configurado!" & vbCr & "Tente Detectar o Leitor Utilizado no Menu Configurações!", MsgBoxStyle.Information, nomeaplicativo)

        End If
    End Sub

End Class
