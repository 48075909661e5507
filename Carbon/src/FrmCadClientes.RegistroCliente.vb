' Client registration screen logic: it browses stored clients one code at a time, fills the form
' from a positional list of strings returned by classebuscaclientes, and writes the form back as a
' clientesObj for insert or update. The navigation buttons fetch the full code list, pick a
' neighbour through VoltarRegistro or AvancarRegistro, and pass that code to Carregadadoscliente.
' Carregadadoscliente checks the reply before Preenchedadosclientes copies it into the controls
' and calls TravarTxts. Edit state is read from lblstatus: the text "Modificando Registro" makes
' Salvar update and makes Fechar ask before closing. A non-numeric lblcodigo marks a record not
' yet stored, and deletion and photo actions use lblcodigo with photo kind 1.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class FrmCadClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes an empty code to the main form's window opener instead of clearing the fields of this
    ''' form.
    ''' </summary>
    Private Sub CmdNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
CmdNovo.Click
        FrmTelaPrincipal.JanelaCadastroClientes("")
    End Sub

    Private Sub CmdVoltar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
CmdVoltar.Click

        ' The starting code is kept so that, after navigation, an unchanged code shows that no
        ' earlier record exists.
        Dim codigoatual As String = lblcodigo.Text
        Dim codigoanterior As String = codigoatual

        Dim ListadeClientes As New List(Of String)

        ListadeClientes = classebuscaclientes.Retornalistadecodigoscadastradosclientes(tipobasedados, ConexaoClienteCrypt)

        ' A single non-numeric entry is a reply, not a code: "NAOENCONTRADO" means no clients are
        ' stored, and any other text is shown verbatim as the status. A list holding one numeric
        ' code goes on to navigation.
        If ListadeClientes.Count = 1 Then
            If Not IsNumeric(ListadeClientes.Item(0)) Then
                If ListadeClientes.Item(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                    Exit Sub
                Else
                    FrmTelaPrincipal.StatusServidor.Text = ListadeClientes.Item(0)
                    Exit Sub
                End If
            End If
        End If

        codigoatual = VoltarRegistro(ListadeClientes, codigoatual)

        ' Carregadadoscliente writes its own status text, so the "Primeiro Registro!" check must
        ' run after the load to be the message left on screen.
        Carregadadoscliente(Int(codigoatual))

        If codigoanterior = codigoatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
        End If

    End Sub

    ''' <summary>
    ''' Loads one client by code and returns False when the reply is an error or not-found marker,
    ''' or when filling the form fails. It returns True when the data was shown.
    ''' </summary>
    Public Function Carregadadoscliente(ByVal codigoaverificar As String) As Boolean

        ' An empty code returns True and leaves the form as it is.
        If codigoaverificar = "" Then

            Return True

        Else

            Dim dadoscliente As New List(Of String)

            dadoscliente = classebuscaclientes.Retornadadosclientes(codigoaverificar, tipobasedados, ConexaoClienteCrypt)

            ' A reply of three or fewer items is a marker, not a record. Item(0) is the tag, and
            ' the messages read the code and a description from Item(1) and Item(2).
            If dadoscliente.Count <= 3 Then
                ' Any other tag in a short reply sets no status text but still returns False.
                Select Case dadoscliente.Item(0)
                    Case "ERRO"
                        FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados do Funcionário " & dadoscliente.Item(2) & " - " & dadoscliente.Item(1)
                    Case "NAOENCONTRADO"
                        FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " & dadoscliente.Item(1)
                End Select

                Return False
            End If

            '######################  PREENCHE DADOS DOS CLIENTES        ######################################
            If Preenchedadosclientes(dadoscliente) Then
                ' This replaces the status text set inside Preenchedadosclientes. Item(2) is the
                ' same entry that fills txtrazaosocial.
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Cliente Carregado com Sucesso: " & dadoscliente.Item(2)
                Return True
            Else
                Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Copies a record reply into the controls by position, so the reply must hold at least 53
    ''' entries (indices 0 to 52) in exactly this order. Adding a field means keeping this mapping,
    ''' the data layer and SalvarRegistrocliente aligned.
    ''' </summary>
    Private Function Preenchedadosclientes(ByVal listadadoscliente As List(Of String)) As Boolean

        lblcodigo.Text = listadadoscliente.Item(0)
        lbldatacadastro.Text = listadadoscliente.Item(1)
        txtrazaosocial.Text = listadadoscliente.Item(2)
        ' Boolean columns are accepted as "True", "1" or "-1". For example, "-1" checks
        ' opttipopessoa0, while "0", "False" or an empty string checks opttipopessoa1.
        Select Case listadadoscliente.Item(3)
            Case "True", "1", "-1"
                opttipopessoa0.Checked = True
            Case Else
                opttipopessoa1.Checked = True
        End Select
        Select Case listadadoscliente.Item(4)
            Case "True", "1", "-1"
                optativo0.Checked = True
            Case Else
                optativo1.Checked = True
        End Select
        txtfantasia.Text = listadadoscliente.Item(5)
        txtie.Text = listadadoscliente.Item(6)
        txtim.Text = listadadoscliente.Item(7)
        txtcnpj.Text = listadadoscliente.Item(8)
        txtresponsavel.Text = listadadoscliente.Item(9)
        txtbarras.Text = listadadoscliente.Item(10)
        txtcep.Text = listadadoscliente.Item(11)
        comboestado.Text = listadadoscliente.Item(12)
        txtlogradouro.Text = listadadoscliente.Item(13)
        txtnumero.Text = listadadoscliente.Item(14)
        txtcomplemento.Text = listadadoscliente.Item(15)
        txtbairro.Text = listadadoscliente.Item(16)
        txtmunicipio.Text = listadadoscliente.Item(17)
        txtcodmunicipio.Text = listadadoscliente.Item(18)

        txtcep1.Text = listadadoscliente.Item(19)
        comboestado1.Text = listadadoscliente.Item(20)
        txtlogradouro1.Text = listadadoscliente.Item(21)
        txtnumero1.Text = listadadoscliente.Item(22)
        txtcomplemento1.Text = listadadoscliente.Item(23)
        txtbairro1.Text = listadadoscliente.Item(24)
        txtmunicipio1.Text = listadadoscliente.Item(25)
        txtcodmunicipio1.Text = listadadoscliente.Item(26)

        txttel3.Text = listadadoscliente.Item(27)
        txttel2.Text = listadadoscliente.Item(28)
        txttel1.Text = listadadoscliente.Item(29)
        txttel.Text = listadadoscliente.Item(30)
        txtemail2.Text = listadadoscliente.Item(31)
        txtemail1.Text = listadadoscliente.Item(32)
        txtemail.Text = listadadoscliente.Item(33)
        txtfundacao.Text = listadadoscliente.Item(34)
        txtsuframa.Text = listadadoscliente.Item(35)
        txtpais.Text = listadadoscliente.Item(36)
        txtcodpais.Text = listadadoscliente.Item(37)
        txtbanco.Text = listadadoscliente.Item(38)
        txtcodbanco.Text = listadadoscliente.Item(39)
        txtagencia.Text = listadadoscliente.Item(40)
        txtconta.Text = listadadoscliente.Item(41)
        ' Empty or non-numeric values become "0". For example, "" or "abc" select index 0, "2"
        ' selects index 2, and an out-of-range "7" also falls to index 0.
        Dim varsituacaoicm As String = listadadoscliente.Item(42)
        If varsituacaoicm = "" Or Not IsNumeric(varsituacaoicm) Then varsituacaoicm = 0

        Select Case varsituacaoicm
            Case "1"
                ComboSituacaoICMS.SelectedIndex = 1
            Case "2"
                ComboSituacaoICMS.SelectedIndex = 2
            Case Else
                ComboSituacaoICMS.SelectedIndex = 0
        End Select
        txtlimcred.Text = listadadoscliente.Item(43)
        ' optsexo is read back in SalvarRegistrocliente as cliente.bloqueado, so item 44
        ' round-trips through that flag.
        Select Case listadadoscliente.Item(44)
            Case "True", "1", "-1"
                optsexo.Checked = True
            Case Else
                optsexo.Checked = False
        End Select
        Select Case listadadoscliente.Item(45)
            Case "True", "1", "-1"
                chkacessolivre.Checked = True
            Case Else
                chkacessolivre.Checked = False
        End Select
        Select Case listadadoscliente.Item(46)
            Case "True", "1", "-1"
                chkemiterps.Checked = True
            Case Else
                chkemiterps.Checked = False
        End Select

        txtobs.Text = listadadoscliente.Item(47)
        txtcodempresa.Text = listadadoscliente.Item(48)
        txtcodrevendedor.Text = listadadoscliente.Item(49)
        combogrupo.Text = listadadoscliente.Item(50)
        txtsite.Text = listadadoscliente.Item(51)
        txtimpressaodigital.Text = listadadoscliente.Item(52)

        ' Photo kind 1 is the same kind used by the capture and delete buttons on this form.
        PreencheFotoJanela(lblcodigo.Text, picfoto, 1, True)

        ' The photo buttons are enabled here after a record has loaded, and this is where
        ' Picexcluifoto is turned back on after a deletion.
        Piccarregafoto.Enabled = True
        Piccapturafoto.Enabled = True
        Picexcluifoto.Enabled = True

        FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Cliente Carregado com Sucesso! (" & txtrazaosocial.Text & ")"
        Me.Text = "Cadastro do Cliente - " & txtrazaosocial.Text

        ' Status 0 together with TravarTxts leaves the form in view mode; Salvar must then be
        ' pressed twice, or Modificar once, before edits are saved.
        mudastatus(lblstatus, 0)
        TravarTxts(Me)

        Return True

    End Function

    ''' <summary>
    ''' Mirrors CmdVoltar_Click but moves forward through AvancarRegistro.
    ''' </summary>
    Private Sub CmdAvancar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    CmdAvancar.Click

        Dim codigoatual As String = lblcodigo.Text
        Dim codigoanterior As String = codigoatual
        Dim ListadeClientes As New List(Of String)

        ListadeClientes = classebuscaclientes.Retornalistadecodigoscadastradosclientes(tipobasedados, ConexaoClienteCrypt)

        If ListadeClientes.Count = 1 Then
            If Not IsNumeric(ListadeClientes.Item(0)) Then
                If ListadeClientes.Item(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                    Exit Sub
                Else
                    FrmTelaPrincipal.StatusServidor.Text = ListadeClientes.Item(0)
                    Exit Sub
                End If
            End If
        End If

        codigoatual = AvancarRegistro(ListadeClientes, codigoatual)

        Carregadadoscliente(Int(codigoatual))

        ' An unchanged code after AvancarRegistro means the current record is the last one.
        If codigoanterior = codigoatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
        End If

    End Sub

    Private Sub CmdLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
CmdLocalizar.Click
        ' Opens the main form's search window with kind 1 and this form as the target.
        FrmTelaPrincipal.ChamJanelaLocalizacao(1, Me, 0, False)
    End Sub
    Private Sub CmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    CmdSalvar.Click
        SalvarRegistrocliente()
    End Sub
    ''' <summary>
    ''' Validates the name, builds a clientesObj from the controls, then either inserts a new
    ''' record, updates the current one, or switches into edit mode, depending on lblcodigo and
    ''' lblstatus.
    ''' </summary>
    Private Sub SalvarRegistrocliente()

        ' A blank name stops the save with an error marker. Only ModificaRegistroCliente clears
        ' that marker.
        If txtrazaosocial.Text.Trim = "" Then
            epErro.SetError(txtrazaosocial, "Preencha Nome ou Razão Social")
            Exit Sub
        End If


        Dim cliente As New zalratec.Dadosclientes.clientesObj

        cliente.datacadastro = lbldatacadastro.Text
        cliente.razaosocial = txtrazaosocial.Text.Trim
        cliente.cnpj = txtcnpj.Text.Trim
        If opttipopessoa0.Checked Then
            cliente.tipopessoa = True
        Else
            cliente.tipopessoa = False
        End If
        If optativo0.Checked Then
            cliente.ativo = True
        Else
            cliente.ativo = False
        End If
        cliente.fantasia = txtfantasia.Text.Trim
        cliente.ie = txtie.Text.Trim
        cliente.im = txtim.Text.Trim
        cliente.responsavel = txtresponsavel.Text.Trim
        cliente.codexterno = txtbarras.Text.Trim
        cliente.cep = txtcep.Text.Trim
        cliente.estado = comboestado.Text.Trim
        cliente.logradouro = txtlogradouro.Text.Trim
        cliente.numero = txtnumero.Text.Trim
        cliente.complemento = txtcomplemento.Text.Trim
        cliente.bairro = txtbairro.Text.Trim
        cliente.municipio = txtmunicipio.Text.Trim
        cliente.codmunicipio = txtcodmunicipio.Text.Trim
        cliente.cep1 = txtcep1.Text.Trim
        cliente.estado1 = comboestado1.Text.Trim
        cliente.logradouro1 = txtlogradouro1.Text.Trim
        cliente.numero1 = txtnumero1.Text.Trim
        cliente.complemento1 = txtcomplemento1.Text.Trim
        cliente.bairro1 = txtbairro1.Text.Trim
        cliente.municipio1 = txtmunicipio1.Text.Trim
        cliente.codmunicipio1 = txtcodmunicipio1.Text.Trim
        cliente.tel3 = txttel3.Text.Trim
        cliente.tel2 = txttel2.Text.Trim
        cliente.tel1 = txttel1.Text.Trim
        cliente.tel = txttel.Text.Trim
        cliente.email2 = txtemail2.Text.Trim
        cliente.email1 = txtemail1.Text.Trim
        cliente.email = txtemail.Text.Trim
        cliente.fundacao = txtfundacao.Text.Trim
        cliente.suframa = txtsuframa.Text.Trim
        cliente.banco = txtbanco.Text.Trim
        cliente.codbanco = txtcodbanco.Text.Trim
        cliente.agencia = txtagencia.Text.Trim
        cliente.conta = txtconta.Text.Trim
        ' The combo index (0, 1 or 2) is stored, not its text, matching how Preenchedadosclientes
        ' selects it from the record.
        cliente.operacao = ComboSituacaoICMS.SelectedIndex
        cliente.limcred = txtlimcred.Text.Trim
        cliente.codrevendedor = txtcodrevendedor.Text.Trim
        If optsexo.Checked Then
            cliente.bloqueado = True
        Else
            cliente.bloqueado = False
        End If
        cliente.obs = txtobs.Text.Trim
        If chkemiterps.Checked Then
            cliente.emiterps = True
        Else
            cliente.emiterps = False
        End If

        cliente.pais = txtpais.Text.Trim
        cliente.codpais = txtcodpais.Text.Trim
        cliente.grupo = combogrupo.Text
        cliente.site = txtsite.Text
        If chkacessolivre.Checked Then
            cliente.acessolivre = True
        Else
            cliente.acessolivre = False
        End If

        ' A blank company code defaults to "1".
        If txtcodempresa.Text.Trim <> "" Then
            cliente.codempresa = txtcodempresa.Text
        Else

            cliente.codempresa = "1"
        End If
        cliente.impressaodigital = txtimpressaodigital.Text

        ' A non-numeric code means the form holds an unsaved record, so it takes the insert path.
        If Not IsNumeric(lblcodigo.Text) Then
            ' The new code is the highest stored code plus one; for example, 41 gives 42. If the
            ' increment yields less than 1, no insert happens and the code falls through to the
            ' lblstatus check below.
            Dim resultaulticod As Integer = classebuscaclientes.RetornaMaiorcodigoCadastradoClientes(tipobasedados, ConexaoClienteCrypt)
            resultaulticod += 1
            If resultaulticod >= 1 Then
                cliente.codigo = resultaulticod
                ' A new record always gets today's date, whatever lbldatacadastro shows.
                cliente.datacadastro = Format(Now, "dd/MM/yyyy")
                Dim resultadogravar As String = classebuscaclientes.Gravarclientes(cliente, tipobasedados, ConexaoClienteCrypt)
                ' A numeric reply means success; any other reply is the error text and is shown as
                ' the status.
                If IsNumeric(resultadogravar) Then
                    Me.Text = "Cadastro de Clientes - " & txtrazaosocial.Text
                    ' lblcodigo receives the code only after a successful insert, so a failed
                    ' insert keeps the form on the new-record path and it can be tried again.
                    lblcodigo.Text = resultaulticod
                    mudastatus(lblstatus, 0)
                    TravarTxts(Me)
                    FrmTelaPrincipal.StatusServidor.Text = "Cliente Cadastrado com Sucesso!"
                Else
                    FrmTelaPrincipal.StatusServidor.Text = resultadogravar
                End If
                Exit Sub
            End If
        End If

        ' An existing record is written only while lblstatus reads "Modificando Registro".
        If lblstatus.Text = "Modificando Registro" Then
            cliente.codigo = lblcodigo.Text
            Dim resultupdate As String = classebuscaclientes.Atualizarclientes(cliente, tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(resultupdate) Then
                Me.Text = "Cadastro de Cliente - " & txtrazaosocial.Text
                FrmTelaPrincipal.StatusServidor.Text = "Registro de Cliente Alterado com Sucesso!"
                mudastatus(lblstatus, 0)
                TravarTxts(Me)
            Else
                FrmTelaPrincipal.StatusServidor.Text = resultupdate
            End If
        Else
            ' For a stored record outside edit mode, Salvar acts like Modificar, unlocking the
            ' fields without clearing epErro.
            mudastatus(lblstatus, 2)
            DesTravarTxts(Me)
            txtrazaosocial.Focus()
        End If

    End Sub
    Private Sub CmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    CmdModificar.Click
        ModificaRegistroCliente()
    End Sub
    ''' <summary>
    ''' Enters edit mode: clears the validation markers, sets status 2 and unlocks the fields.
    ''' </summary>
    Private Sub ModificaRegistroCliente()
        epErro.Clear()
        mudastatus(lblstatus, 2)
        DesTravarTxts(Me)
        txtrazaosocial.Focus()
    End Sub
    Private Sub CmdExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    CmdExcluir.Click

        ' Status 3 is shown while the confirmation is open and is reset to 0 if the user answers
        ' No.
        mudastatus(lblstatus, 3)

        If MsgBox("Deseja Realmente Excluir o Registro " & lblcodigo.Text & " ?" & Chr(13) & txtrazaosocial.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then
            mudastatus(lblstatus, 0)
        Else
            ' AndAlso deletes the photo only when the client deletion returns True. Both outcomes
            ' close the form and call JanelaCarregadadoscliente with an empty code; only the
            ' status text differs.
            If classebuscaclientes.Excluirclientes(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) AndAlso classebuscafotos.Excluirfotos(1, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) Then
                FrmTelaPrincipal.StatusServidor.Text = "Foto e Registro Excluídos com Sucesso!"
                Me.Close()
                FrmTelaPrincipal.JanelaCarregadadoscliente("")
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"
                Me.Close()
                FrmTelaPrincipal.JanelaCarregadadoscliente("")
            End If
        End If

    End Sub
    Private Sub CmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    CmdFechar.Click
        ' Asks for confirmation only while lblstatus reads "Modificando Registro"; any other
        ' status closes at once.
        If lblstatus.Text = "Modificando Registro" Then
            If MsgBox("Você está modificando um registro!" & Chr(13) & "Deseja sair mesmo assim?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then
                Exit Sub
            Else
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub FrmCadClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new window starts in status 1, with today's date shown as the registration date.
        mudastatus(lblstatus, 1)
        lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")
        ' Starts as an individual (the CPF layout) whenever a new window is opened; if this
        ' changes the checked state, the CheckedChanged handler switches the labels and the mask.
        opttipopessoa1.Checked = True
    End Sub

    Private Sub frameprincipal_Paint(sender As Object, e As PaintEventArgs) Handles frameprincipal.Paint

    End Sub

    ''' <summary>
    ''' Runs on every change of opttipopessoa1, both checking and unchecking. Unchecked selects the
    ''' company layout with the CNPJ mask, and checked selects the individual layout with the CPF
    ''' mask, so both directions are covered by this one handler.
    ''' </summary>
    Private Sub opttipopessoa1_CheckedChanged(sender As Object, e As EventArgs) Handles opttipopessoa1.CheckedChanged
        'tipo de pessoa 1=pessoa fisica =0pessoa juridica
        If opttipopessoa1.Checked = False Then 'juridica
            LblCNPJ.Text = "CNPJ:"
            txtcnpj.Mask = "000,000,000/0000-00"
            lblie.Text = "Insc. Estadual:"
            lblim.Text = "Insc.Municipal:"
            lblrazaosocial.Text = "Razão Social:"
            lblfundacao.Text = "Fundação:"

        Else
            LblCNPJ.Text = "CPF:"
            txtcnpj.Mask = "000,000,000-00"
            lblie.Text = "RG:"
            lblim.Text = "Matrícula:"
            lblrazaosocial.Text = "Nome:"
            lblfundacao.Text = "Nascimento:"
        End If
    End Sub


    ''' <summary>
    ''' Reloads the kind-1 photo for the current code into picfoto.
    ''' </summary>
    Private Sub Piccarregafoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Piccarregafoto.Click
        PreencheFotoJanela(lblcodigo.Text, picfoto, 1, True)
    End Sub
    Private Sub Piccapturafoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Piccapturafoto.Click
        ' Capture needs a numeric code, that is, a record already saved, because the photo is
        ' stored under that code.
        If Not IsNumeric(lblcodigo.Text) Then
            FrmTelaPrincipal.StatusServidor.Text = "Salve o Registro!"
            Exit Sub
        Else
            FrmTelaPrincipal.Abrejanelacapturafoto(1, lblcodigo.Text, txtrazaosocial.Text)
        End If
    End Sub
    Private Sub Picexcluifoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Picexcluifoto.Click
        ' After confirmation, deletes the kind-1 photo for the current code, then disables the
        ' delete button and clears the picture until the next record load enables the button
        ' again.
        If MsgBox("Deseja Excluir a foto atual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.Yes Then
            classebuscafotos.Excluirfotos(1, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
            Picexcluifoto.Enabled = False
            picfoto.Image = Nothing
        End If
    End Sub

    Private Sub ComboSituacaoICMS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSituacaoICMS.SelectedIndexChanged
    End Sub

    Private Sub cmdalternacnpj_Click(sender As Object, e As EventArgs) Handles cmdalternacnpj.Click
    End Sub
End Class
