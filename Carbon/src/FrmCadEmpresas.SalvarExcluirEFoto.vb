' Saves, edits, deletes and closes a company record on the registration form, and captures, shows
' and deletes its photo. Saving copies the form's fields into a Dadosempresas.empresasObj. A
' non-numeric lblcodigo makes the save an insert under the next free code; otherwise the status
' label decides between an update and a switch into edit mode. Lblstatus acts as shared state:
' "Modificando Registro" means the fields are unlocked and a save updates, while "Somente Leitura"
' means they are locked. Photo work goes through classebuscafotos and the MelnoRo1 control, which
' reports back by setting its own Text, and every photo call is keyed by the code in lblcodigo.
Imports zalratec
Imports MelnoRo

Partial Public Class FrmCadEmpresas
    Inherits System.Windows.Forms.Form

    '' variavel da class busca as fotos

    Private Sub SalvarRegistroempresa()
        ' An empty or whitespace-only name stops the save before anything is built. The error
        ' provider marks the field, and ModificaRegistroempresa clears that mark.
        If txtrazaosocial.Text.Trim = "" Then
            epErro.SetError(txtrazaosocial, "Preencha Nome ou Razão Social")
            Exit Sub
        End If

        ' Hyphens are removed from the trade name and the cleaned text is written back into the
        ' box, so the user sees what will be stored.
        txtfantasia.Text = txtfantasia.Text.Replace("-", "").Trim


        Dim obj As Dadosempresas.empresasObj = New Dadosempresas.empresasObj
        obj.razaosocial = txtrazaosocial.Text.Trim
        ' Whichever CNPJ control is visible supplies the value; the F7 handler below swaps the
        ' combo for the text box.
        If txtcnpj.Visible = True Then
            obj.cnpj = txtcnpj.Text.Trim
        Else
            obj.cnpj = combocnpj.Text.Trim
        End If

        ' Updates keep the date shown in the label; an insert overwrites it with today's date in
        ' dd/MM/yyyy.
        obj.datacadastro = lbldatacadastro.Text.Trim


        ' For each of these option pairs, the first button maps to True and any other choice maps
        ' to False.
        If opttipopessoa0.Checked = True Then
            obj.tipopessoa = True
        Else
            obj.tipopessoa = False

        End If


        If optativo0.Checked = True Then
            obj.ativo = True
        Else
            obj.ativo = False

        End If


        obj.fantasia = txtfantasia.Text.Trim
        obj.ie = txtie.Text.Trim
        obj.im = txtim.Text.Trim
        obj.responsavel = txtresponsavel.Text.Trim
        obj.codexterno = txtcodexterno.Text.Trim

        obj.cep = txtcep.Text.Trim
        obj.estado = comboestado.Text.Trim
        obj.logradouro = txtlogradouro.Text.Trim
        obj.numero = txtnumero.Text.Trim
        obj.complemento = txtcomplemento.Text.Trim
        obj.bairro = txtbairro.Text.Trim
        obj.municipio = txtmunicipio.Text.Trim
        obj.codmunicipio = txtcodmunicipio.Text.Trim


        obj.cep1 = txtcep1.Text.Trim
        obj.estado1 = comboestado1.Text.Trim
        obj.logradouro1 = txtlogradouro1.Text.Trim
        obj.numero1 = txtnumero1.Text.Trim
        obj.complemento1 = txtcomplemento1.Text.Trim
        obj.bairro1 = txtbairro1.Text.Trim
        obj.municipio1 = txtmunicipio1.Text.Trim
        obj.codmunicipio1 = txtcodmunicipio1.Text.Trim

        obj.tel3 = txttel3.Text.Trim
        obj.tel2 = txttel2.Text.Trim
        obj.tel1 = txttel1.Text.Trim
        obj.tel = txttel.Text.Trim
        obj.email2 = txtemail2.Text.Trim
        obj.email1 = txtemail1.Text.Trim
        obj.email = txtemail.Text.Trim


        obj.fundacao = txtfundacao.Text.Trim
        obj.suframa = txtsuframa.Text.Trim


        obj.pais = txtpais.Text.Trim
        obj.codpais = txtcodpais.Text.Trim

        obj.banco = txtbanco.Text.Trim
        obj.codbanco = txtcodbanco.Text.Trim
        obj.agencia = txtagencia.Text.Trim
        obj.conta = txtconta.Text.Trim
        obj.operacao = txtoperacao.Text.Trim
        obj.limcred = txtcei.Text.Trim

        If chksimples.Checked = True Then
            obj.simples = True
        Else
            obj.simples = False
        End If

        obj.obs = txtobs.Text.Trim

        obj.cep2 = txtcep2.Text.Trim
        obj.estado2 = comboestado2.Text.Trim
        obj.logradouro2 = txtlogradouro2.Text.Trim
        obj.numero2 = txtnumero2.Text.Trim
        obj.complemento2 = txtcomplemento2.Text.Trim
        obj.bairro2 = txtbairro2.Text.Trim
        obj.municipio2 = txtmunicipio2.Text.Trim
        obj.codmunicipio2 = txtcodmunicipio2.Text.Trim


        obj.tel4 = txttel4.Text.Trim
        obj.tel5 = txttel5.Text.Trim
        obj.email3 = txtemail3.Text.Trim
        obj.cei = txtcei.Text.Trim
        ' SelectedIndex is stored rather than the text, so the order of items in these combos is
        ' what gets saved; no selection gives -1.
        obj.arqfiscal = comboperfil.SelectedIndex
        obj.atividade = comboatividade.SelectedIndex

        obj.nomecontador = txtnomecontador.Text.Trim
        obj.cpfcontador = txtcpfcontador.Text.Trim
        obj.crccontador = txtcrccontador.Text.Trim
        obj.cnpjcontador = txtcnpjcontador.Text.Trim


        obj.pis = txtpis.Text.Trim
        obj.confins = txtconfins.Text.Trim
        obj.icms = txticms.Text.Trim
        obj.codrec = txtcodrec.Text.Trim
        obj.csticms = txtcsticms.Text.Trim

        ' These banking fields are copied without Trim, so any surrounding spaces are kept.
        obj.codcedente = txtcodcedente.Text
        obj.digitoagencia = txtdigitoagencia.Text
        obj.digitoconta = txtdigitoconta.Text
        obj.digitocedente = txtdigitocedente.Text
        obj.convenio = txtconvenio.Text
        obj.chave = txtchave.Text


        ' A non-numeric code label means the record has never been stored, so this branch inserts
        ' it.
        If IsNumeric(lblcodigo.Text) = False Then

            ' The new code is the highest stored code plus one; for example, a highest code of 41
            ' gives 42.
            Dim cod As Integer = classebuscaempresas.RetornaMaiorcodigoCadastradoempresas(tipobasedados, ConexaoClienteCrypt)
            cod = cod + 1
            ' When the result is below 1, no insert happens and control falls through to the
            ' status check below.
            If cod >= 1 Then
                obj.codigo = cod
                obj.datacadastro = Format(Now(), "dd/MM/yyyy")


                ' The store methods report success with a numeric string. Any other text is shown
                ' as the message in the main window's status bar.
                Dim res As String = classebuscaempresas.Gravarempresas(obj, tipobasedados, ConexaoClienteCrypt)

                If IsNumeric(res) = True Then

                    Text = "Cadastro de empresas - " & txtrazaosocial.Text
                    ' Writing the code into the label makes later saves of this record skip the
                    ' insert path.
                    lblcodigo.Text = cod
                    Lblstatus.Text = "Somente Leitura"
                    TravarTxts(Me)
                    FrmTelaPrincipal.StatusServidor.Text = "Empresa Cadastrada com Sucesso!"

                Else
                    FrmTelaPrincipal.StatusServidor.Text = res
                End If

                Exit Sub
            End If
        End If

        '' modificando 
        If Lblstatus.Text = "Modificando Registro" Then

            ' In edit mode, the record is updated under the code shown in the label.
            obj.codigo = lblcodigo.Text

            Dim res As String = classebuscaempresas.Atualizarempresas(obj, tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(res) = True Then
                Text = "Cadastro de empresa - " & txtrazaosocial.Text
                FrmTelaPrincipal.StatusServidor.Text = "Registro de Empresa Alterado com Sucesso!"
                Lblstatus.Text = "Somente Leitura"
                TravarTxts(Me)
            Else
                FrmTelaPrincipal.StatusServidor.Text = res
            End If
        Else
            ' A save while the form is read-only writes nothing; it switches the form into edit
            ' mode, just like the Modificar button.
            Lblstatus.Text = "Modificando Registro"
            DesTravarTxts(Me)
            txtrazaosocial.Focus()
        End If

    End Sub
    Private Sub CmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalvar.Click

        SalvarRegistroempresa()

    End Sub

    Private Sub CmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdModificar.Click
        ModificaRegistroempresa()
    End Sub
    Private Sub ModificaRegistroempresa()
        ' Clearing the error provider removes any mark left by a failed name check.
        epErro.Clear()
        Lblstatus.Text = "Modificando Registro"
        DesTravarTxts(Me)
        txtrazaosocial.Focus()
    End Sub

    Private Sub CmdExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcluir.Click
        ' Chr(13) puts the company name on its own line in the prompt. Answering No leaves the
        ' record untouched.
        If MsgBox("Deseja Realmente Excluir o Registro " & lblcodigo.Text & " ?" & Chr(13) & txtrazaosocial.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then
            Exit Sub
        End If


        ''Deletando arquivo de foto
        If IsNumeric(lblcodigo.Text) AndAlso classebuscaempresas.Excluirempresas(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) = True AndAlso classebuscafotos.Excluirfotos(3, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) = True Then
            ' Reached only when the code is numeric and both deletes returned True; AndAlso skips
            ' the photo delete whenever the record delete does not return True.
            FrmTelaPrincipal.StatusServidor.Text = "Foto e Registro Excluídos com Sucesso!"
            Close()

            FrmTelaPrincipal.JanelaCadastroEmpresas("", True)
        Else
            ' Any false test in the chain lands here, and like the branch above, it closes the
            ' form and opens the registration window again.
            FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"
            Close()

            FrmTelaPrincipal.JanelaCadastroEmpresas("", True)


        End If
    End Sub

    Private Sub CmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFechar.Click
        ' Closing asks for confirmation only while in edit mode.
        If Lblstatus.Text = "Modificando Registro" Then
            If MsgBox("Você está modificando um registro!" & Chr(13) & "Deseja sair mesmo assim?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.No Then Exit Sub
        End If

        Close()


    End Sub


    Private Sub lblcnpj_Click(sender As Object, e As EventArgs) Handles lblcnpj.Click
        ' When the combo is visible, its text is first copied into txtcnpj, so the value passed on
        ' matches what is on screen.
        If combocnpj.Visible = True Then
            txtcnpj.Text = combocnpj.Text
        End If
        copiacnpjparaareadetransferecia(txtcnpj.Text)
    End Sub

    Private Sub FrmCadEmpresas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NovoCadastroEmpresas()

    End Sub

    Private Sub FrmCadEmpresas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Key value 118 is F7. It carries the combo text into txtcnpj and shows the text box in
        ' the combo's place, so later saves read txtcnpj.
        If e.KeyValue = 118 Then
            combocnpj.Visible = False
            txtcnpj.Text = combocnpj.Text
            txtcnpj.Visible = True
        End If
    End Sub

    Private Sub Piccarregafoto_Click(sender As Object, e As EventArgs)

        ' The same 3 is passed in every photo call in this form, so fetching, capturing and
        ' deleting all address the same photo for the code.
        picfoto.Image = classebuscafotos.RetornaFotoServidor(lblcodigo.Text, 3, tipobasedados, ConexaoClienteCrypt, App_Path())

    End Sub

    Private Sub Piccapturafoto_Click(sender As Object, e As EventArgs) Handles Piccapturafoto.Click
        ' Photos are keyed by the code label, so the save runs first to give a new record its code
        ' before capture starts. A save that wrote nothing leaves the label non-numeric, and capture
        ' does not start.
        SalvarRegistroempresa()
        If IsNumeric(lblcodigo.Text) = False Then Exit Sub

        ' When capture cannot start, the message points to file selection instead, and the capture
        ' panel is still shown below.
        If MelnoRo1.IniciaComponentecapturafoto(3, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Dispositivo de Captura não encontrado! Utilize a opção Selecionar Arquivo!"
        End If

        ' The capture control replaces both data frames until it signals CANCELA.
        MelnoRo1.Visible = True
        framedados.Visible = False
        Framedadosempresa.Visible = False
    End Sub


    Private Sub MelnoRo1_Load(sender As Object, e As EventArgs) Handles MelnoRo1.Load

    End Sub

    Private Sub MelnoRo1_TextChanged(sender As Object, e As EventArgs) Handles MelnoRo1.TextChanged
        ' MelnoRo1 reports results through its Text. "OK" copies the captured image into picfoto,
        ' "CANCELA" restores the data frames, and text beginning with "ERRO" goes to the status
        ' bar.
        If MelnoRo1.Text = "OK" Then
            picfoto.Image = MelnoRo1.Picture.Image
        End If
        If MelnoRo1.Text = "CANCELA" Then
            MelnoRo1.Visible = False
            framedados.Visible = True
            Framedadosempresa.Visible = True

        End If
        '' ERRO
        If Mid(MelnoRo1.Text, 1, 4) = "ERRO" Then
            FrmTelaPrincipal.StatusServidor.Text = MelnoRo1.Text

        End If

        ' Resetting Text lets the same signal fire again. The change to empty raises this handler
        ' once more, but empty text matches none of the cases.
        MelnoRo1.Text = ""
    End Sub

    Private Sub Picexcluifoto_Click(sender As Object, e As EventArgs) Handles Picexcluifoto.Click
        If MsgBox("Deseja Excluir a foto atual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.Yes Then
            ' The button is disabled and the local copy and picture box are cleared whatever
            ' Excluirfotos returns.
            classebuscafotos.Excluirfotos(3, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
            Picexcluifoto.Enabled = False
            ApagaFotoLocalJanela(lblcodigo.Text, picfoto, 3)
        End If


    End Sub

    Private Sub Framedadosempresa_Paint(sender As Object, e As PaintEventArgs) Handles Framedadosempresa.Paint

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub
End Class
