' Loads company records into this form's controls and lets the user step between records, start a
' blank one or open a search window. Carregadadosempresa asks classebuscaempresas for a record by
' code and gets back a list of strings; a list of three or fewer items signals an error or a
' missing record, and a longer one goes to Preenchedadosempresas, which copies fixed positions
' into the controls and locks them. The back and forward handlers fetch the full list of codes,
' pick the neighbouring code from the one shown in lblcodigo, and reload through
' Carregadadosempresa. lblcodigo.Text is the shared state that says which record is on screen, and
' the main form's StatusServidor shows the outcome of each step.
Partial Public Class FrmCadEmpresas
    Inherits System.Windows.Forms.Form

    Private Sub CmdNovo_Click(sender As Object, e As EventArgs) Handles CmdNovo.Click
        NovoCadastroEmpresas()
    End Sub

    ''' <summary>
    ''' Puts the form into new-record mode: clears and unlocks the fields, stamps today's date as
    ''' day/month/year, and resets the photo to the main form's no-photo image.
    ''' </summary>
    Private Sub NovoCadastroEmpresas()
        lblcodigo.Text = "Novo Cadastro"
        Limpar(Me)
        DesTravarTxts(Me)
        lbldatacadastro.Text = Format(Now, "dd/MM/yyyy")
        txtrazaosocial.Focus()
        Lblstatus.Text = "Novo Cadastro"
        picfoto.Image = FrmTelaPrincipal.PicSemFoto.Image
    End Sub

    Public Function Carregadadosempresa(codigoaverificar As String) As Boolean

        ' An empty code counts as success without touching the form, so callers see True and the
        ' current contents stay.
        If codigoaverificar = "" Then Return True
        Dim dadosempresa As New List(Of String)
        dadosempresa = classebuscaempresas.Retornadadosempresas(codigoaverificar, tipobasedados, ConexaoClienteCrypt)
        ' Short lists are status replies: item 0 is "ERRO" (item 1 and item 2 then hold the
        ' details) or "NAOENCONTRADO" (item 1 holds the code). Any other first item in a short
        ' list returns False with no message.
        If dadosempresa.Count <= 3 Then
            Select Case dadosempresa.Item(0)
                Case "ERRO"
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar dados da Empresa " + dadosempresa.Item(2) + " - " + dadosempresa.Item(1)
                Case "NAOENCONTRADO"
                    FrmTelaPrincipal.StatusServidor.Text = "Dados Não encontrados para o Código " + dadosempresa.Item(1)
            End Select
            Return False
        Else
            ' The message set here replaces the one Preenchedadosempresas writes. Item 1 is the
            ' name, because index 1 feeds txtrazaosocial.
            If Preenchedadosempresas(dadosempresa) Then
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Empresa Carregado com Sucesso: " + dadosempresa.Item(1)
                Return True
            Else

                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Reads positions 0 through 74, so the list needs at least 75 items. A shorter list raises
    ''' ArgumentOutOfRangeException, since the caller only checks for more than three.
    ''' </summary>
    Private Function Preenchedadosempresas(listadadosempresa As List(Of String)) As Boolean

        ' The assignments at 47 to 49 replace these three. What stays is index 0 as the code, 1 as
        ' the name and 2 as the registration date.
        lblcodigo.Text = listadadosempresa(0)
        lbldatacadastro.Text = listadadosempresa(1)
        txtrazaosocial.Text = listadadosempresa(2)
        lblcodigo.Text = listadadosempresa(0)
        txtrazaosocial.Text = listadadosempresa(1)
        lbldatacadastro.Text = listadadosempresa(2)
        ' Flags arrive as text. "True", "1" or "-1" (Visual Basic's integer True) select the first
        ' option, and any other value, blank included, selects the second.
        Select Case listadadosempresa(3)
            Case "True", "1", "-1"
                optativo0.Checked = True
            Case Else
                optativo1.Checked = True
        End Select
        Select Case listadadosempresa(4)
            Case "True", "1", "-1"
                opttipopessoa0.Checked = True
            Case Else
                opttipopessoa1.Checked = True
        End Select
        txtfantasia.Text = listadadosempresa(5)
        txtie.Text = listadadosempresa(6)
        txtim.Text = listadadosempresa(7)
        ' The CNPJ is added to the combo only when it is absent, so reloading the same record adds
        ' no duplicate entry.
        If Not verificasecnpjexistenocombo(listadadosempresa(8)) Then
            combocnpj.Items.Add(listadadosempresa(8))
        End If
        combocnpj.Text = listadadosempresa(8)
        txtresponsavel.Text = listadadosempresa(9)
        txtcodexterno.Text = listadadosempresa(10)
        txtcep.Text = listadadosempresa(11)
        comboestado.Text = listadadosempresa(12)

        txtlogradouro.Text = listadadosempresa(13)
        txtnumero.Text = listadadosempresa(14)
        txtcomplemento.Text = listadadosempresa(15)
        txtbairro.Text = listadadosempresa(16)
        txtmunicipio.Text = listadadosempresa(17)
        txtcodmunicipio.Text = listadadosempresa(18)
        txtcep1.Text = listadadosempresa(19)
        comboestado1.Text = listadadosempresa(20)

        txtlogradouro1.Text = listadadosempresa(21)
        txtnumero1.Text = listadadosempresa(22)
        txtcomplemento1.Text = listadadosempresa(23)
        txtbairro1.Text = listadadosempresa(24)
        txtmunicipio1.Text = listadadosempresa(25)
        txtcodmunicipio1.Text = listadadosempresa(26)
        txttel3.Text = listadadosempresa(27)
        txttel2.Text = listadadosempresa(28)
        txttel1.Text = listadadosempresa(29)
        txttel.Text = listadadosempresa(30)
        txtemail2.Text = listadadosempresa(31)
        txtemail1.Text = listadadosempresa(32)
        txtemail.Text = listadadosempresa(33)
        txtfundacao.Text = listadadosempresa(34)
        txtsuframa.Text = listadadosempresa(35)
        txtpais.Text = listadadosempresa(36)
        txtcodpais.Text = listadadosempresa(37)
        txtbanco.Text = listadadosempresa(38)
        txtcodbanco.Text = listadadosempresa(39)
        txtagencia.Text = listadadosempresa(40)
        txtconta.Text = listadadosempresa(41)
        txtoperacao.Text = listadadosempresa(42)
        txtcei.Text = listadadosempresa(43)
        Select Case listadadosempresa(44)
            Case "True", "1", "-1"
                chksimples.Checked = True
            Case Else
                chksimples.Checked = False
        End Select
        txtobs.Text = listadadosempresa(45)
        txtcep2.Text = listadadosempresa(46)
        comboestado2.Text = listadadosempresa(47)

        txtlogradouro2.Text = listadadosempresa(48)
        txtnumero2.Text = listadadosempresa(49)
        txtcomplemento2.Text = listadadosempresa(50)
        txtbairro2.Text = listadadosempresa(51)
        txtmunicipio2.Text = listadadosempresa(52)
        txttel4.Text = listadadosempresa(53)
        txttel5.Text = listadadosempresa(54)
        txtemail3.Text = listadadosempresa(55)
        ' txtcei was already filled from index 43, so the value at index 56 is the one that stays.
        txtcei.Text = listadadosempresa(56)
        Dim Perfilemp As String = listadadosempresa(57)


        ' A blank profile becomes index 0. For example, "3" selects the fourth item. Text that is
        ' not a number makes Convert.ToInt16 throw, and an index past the last item makes
        ' SelectedIndex throw.
        If Perfilemp.Trim = "" Then
            Perfilemp = "0"
        End If
        comboperfil.SelectedIndex = Convert.ToInt16(Perfilemp)
        Dim Atividadeemp As String = listadadosempresa(58)

        If Atividadeemp.Trim = "" Then
            Atividadeemp = "0"
        End If
        ' Unlike the profile combo, the activity index is applied only when the combo has items,
        ' so an empty list leaves it unselected instead of throwing.
        If comboatividade.Items.Count > 0 Then
            comboatividade.SelectedIndex = Convert.ToInt16(Atividadeemp)
        End If
        txtnomecontador.Text = listadadosempresa(59)
        txtcpfcontador.Text = listadadosempresa(60)
        txtcrccontador.Text = listadadosempresa(61)
        txtcnpjcontador.Text = listadadosempresa(62)
        txtpis.Text = listadadosempresa(63)
        txtconfins.Text = listadadosempresa(64)
        txticms.Text = listadadosempresa(65)
        txtcodrec.Text = listadadosempresa(66)
        txtcsticms.Text = listadadosempresa(67)
        txtcodcedente.Text = listadadosempresa(68)
        txtdigitoagencia.Text = listadadosempresa(69)
        txtdigitoconta.Text = listadadosempresa(70)
        txtdigitocedente.Text = listadadosempresa(71)
        txtconvenio.Text = listadadosempresa(72)
        txtchave.Text = listadadosempresa(73)
        txtcodmunicipio2.Text = listadadosempresa(74)
        ' The photo is looked up by the code now in lblcodigo. The fields are then locked and the
        ' form is marked read-only until another action unlocks them.
        PreencheFotoJanela(lblcodigo.Text, picfoto, 3, True)
        FrmTelaPrincipal.StatusServidor.Text = "Cadastro de Empresa Carregado com Sucesso! (" + txtrazaosocial.Text + ")"
        Me.Text = "Cadastro de Empresa - " + txtrazaosocial.Text
        Lblstatus.Text = "Somente Leitura"
        TravarTxts(Me)
        Return True
    End Function
    ''' <summary>
    ''' Finds a match by making each item the selection in turn and reading the combo's text. As a
    ''' result, the selection is left on the matching item, or on the last one when nothing matches.
    ''' The input is trimmed but the items are not, and an empty combo returns False.
    ''' </summary>
    Public Function verificasecnpjexistenocombo(ByVal cnpj As String) As Boolean
        For i As Integer = 0 To combocnpj.Items.Count - 1
            combocnpj.SelectedIndex = i
            If cnpj.Trim = combocnpj.Text Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub CmdVoltar_Click(sender As Object, e As EventArgs) Handles CmdVoltar.Click
        VoltarRegistroEmpresas()
    End Sub
    Public Sub VoltarRegistroEmpresas()
        Dim Codigoatual As String = lblcodigo.Text
        Dim codigovoltar As String = Codigoatual
        Dim listacodigos As New List(Of String)
        listacodigos = classebuscaempresas.Retornalistadecodigoscadastradosempresas(tipobasedados, ConexaoClienteCrypt)
        ' A single non-numeric entry is an error reply. "NAOENCONTRADO" gets a fixed message, and
        ' any other text is shown as it is. A single numeric code is treated as a normal
        ' one-record list.
        If listacodigos.Count = 1 Then
            If Not IsNumeric(listacodigos.Item(0)) Then
                If listacodigos.Item(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                Else
                    FrmTelaPrincipal.StatusServidor.Text = listacodigos.Item(0)
                End If
                Exit Sub

            End If
        End If
        codigovoltar = VoltarRegistro(listacodigos, Codigoatual)
        ' Int turns the code into a number before it is passed on as a string, so leading zeros
        ' are dropped. For example, "007" loads as "7".
        Carregadadosempresa(Int(codigovoltar))
        ' If VoltarRegistro hands back the current code, there is nothing earlier and the record
        ' shown stays the same.
        If Codigoatual = codigovoltar Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors VoltarRegistroEmpresas using AvancarRegistro. Getting the same code back means the
    ''' current record is the last one.
    ''' </summary>
    Private Sub CmdAvancar_Click(sender As Object, e As EventArgs) Handles CmdAvancar.Click
        Dim Codigoatual As String = lblcodigo.Text
        Dim codigoavancar As String = Codigoatual
        Dim listacodigos As New List(Of String)
        listacodigos = classebuscaempresas.Retornalistadecodigoscadastradosempresas(tipobasedados, ConexaoClienteCrypt)
        If listacodigos.Count = 1 Then
            If Not IsNumeric(listacodigos.Item(0)) Then
                If listacodigos.Item(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                Else
                    FrmTelaPrincipal.StatusServidor.Text = listacodigos.Item(0)
                End If
                Exit Sub
            End If
        End If
        codigoavancar = AvancarRegistro(listacodigos, Codigoatual)
        Carregadadosempresa(Int(codigoavancar))
        If Codigoatual = codigoavancar Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
        End If
    End Sub

    Private Sub CmdLocalizar_Click(sender As Object, e As EventArgs) Handles CmdLocalizar.Click
        ' Hands the search over to the main form and passes this form instance along with fixed
        ' arguments.
        FrmTelaPrincipal.ChamJanelaLocalizacao(8, Me, 0, False)
    End Sub

End Class
