' Loads, edits and saves a user's password and access rights on the user registration form. The
' code also guards record editing by company. A password is written only once the record has a
' numeric code in lblcodigo, and the rights panel demands the same. Rights come from
' classebuscausuarios as a list of strings and are copied onto checkboxes chkopcao1 to
' chkopcao151, where checkbox n shows right n. When the user has no rights record yet,
' salvaconfiguracoesacesso is run first and its returned list stands in for the lookup result.
' Editing another company's record needs right 127.
Imports ZALRATEC
Imports System.Data.OleDb
Imports DPUruNet
Imports Newtonsoft.Json
Imports System.Net.Mail
Imports System.Web
Imports Newtonsoft.Json.Linq
Imports MySqlConnector

Partial Public Class FrmCadUsuarios

    ''' <summary>
    ''' Applies the password typed in txtpass. It copies the password to lblsenha, then writes it to
    ''' the database only for a saved user, and finally returns the form to its normal state through
    ''' voltaajustasenha(True).
    ''' </summary>
    Private Sub cmdajustasenha_Click(sender As Object, e As EventArgs) Handles cmdajustasenha.Click
        ' The label is set before the save and whatever its outcome, so for a user without a
        ' numeric code the typed password is kept only on the form.
        lblsenha.Text = txtpass.Text

        framepermissoes.Visible = True
        cmdajustarsenhapasso1.Text = "&Ajustar Senha"

        framesenha.Visible = False

        '-----------------------------------------------------------------------
        If IsNumeric(lblcodigo.Text) Then

            ' A numeric code means the user already exists in the database. AlteraSenhaUsuario's
            ' result counts as success only when it is numeric. Any other result gives no message
            ' and no error, and the code falls through to the same frame reset.
            If IsNumeric(classebuscausuarios.AlteraSenhaUsuario(lblcodigo.Text, txtpass.Text, tipobasedados, ConexaoClienteCrypt)) Then

                ' The title is refreshed from txtnome only on a successful save, so a failed save
                ' leaves the previous caption.
                Me.Text = "Cadastro de Funcionários - " + txtnome.Text
                MsgBox("Senha Alterada Com Sucesso!", vbInformation + vbOKOnly, nomeaplicativo)
            End If

        End If

        '-----------------------------------------------------------------------


        voltaajustasenha(True)
        ' This runs after voltaajustasenha(True) on every path, whether or not the save ran or
        ' succeeded, so the handler ends with both framesenha and framepermissoes hidden.
        framepermissoes.Visible = False


    End Sub

    ''' <summary>
    ''' Puts the current record into edit mode. Before the text boxes are unlocked, it checks that
    ''' the logged-in user may touch a record of the company selected in ComboEmpresas.
    ''' </summary>
    Private Sub modificaregistrousuarios()
        Dim empresaregistro As String = ""
        Dim posicaotraco As Integer = 0

        ' Error marks from an earlier validation are cleared first, so that a refused edit does
        ' not leave stale markers behind.
        epErro.Clear()

        '-------------------------------------------------------------------
        'NOVA FEATURE 02.06.2022

        'APENAS USUÁRIOS COM A PERMISSÃO 127 PODERÃO ACESSAR CADASTROS DE USUÁRIOS DE OUTRAS EMPRESAS

        posicaotraco = InStr(ComboEmpresas.Text, "-")

        ' The company name is the text after the first dash. For "12 - MATRIZ", InStr returns 4
        ' and Mid starts at 4 + 2 = 6, giving "MATRIZ". Without a dash, empresaregistro stays as
        ' initialised and that value is what gets compared.
        If posicaotraco > 0 Then

            ' The +2 skips the dash and the single character after it. Combo text with no space
            ' after the dash loses the first letter of the name.
            empresaregistro = Mid(ComboEmpresas.Text, posicaotraco + 2)

        End If

        ' Users holding right 127 skip the company comparison completely and may edit records of
        ' any company.
        If verificaseusuariotempermissao(127) = False Then
            ' This is a plain string comparison against EmpresaUsuarioLogado, so any difference in
            ' spacing or case between the combo text and that value counts as another company.
            If EmpresaUsuarioLogado <> empresaregistro Then
                MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!" & Chr(13) & "EMPRESA PERMITIDA AO USUÁRIO NÃO É A MESMA DO REGISTRO ATUAL!", vbInformation + vbOKOnly, "ACESSO NEGADO!")
                ' Returning here leaves Lblstatus unchanged and the text boxes locked, so the
                ' refused record cannot be typed into.
                Return
            End If
        End If
        '-------------------------------------------------

        Lblstatus.Text = "Modificando Registro"
        ' Unlocking comes after the company check. Moving it above the check would let a refused
        ' user edit the fields.
        DesTravarTxts(Me)
        txtnome.Focus()

    End Sub

    ''' <summary>
    ''' Restores the form through voltaajustasenha(True) and hides the password frame without
    ''' calling AlteraSenhaUsuario, so nothing typed in txtpass is written.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        voltaajustasenha(True)
        framesenha.Visible = False
    End Sub

    ''' <summary>
    ''' Switches txtpass between masked and unmasked display according to the checkbox, without
    ''' changing the stored text.
    ''' </summary>
    Private Sub chkocultasenha_CheckedChanged(sender As Object, e As EventArgs) Handles chkocultasenha.CheckedChanged

        If chkocultasenha.Checked Then
            txtpass.PasswordChar = "*"
        Else
            txtpass.PasswordChar = ""
        End If



    End Sub

    ''' <summary>
    ''' Opens the rights panel for the current user. It needs a saved user, fetches the rights list,
    ''' creates default rights when none exist, and ticks the 151 checkboxes from that list. It
    ''' shows a loading panel while it works, and it locks the form's command frame and toolbar
    ''' while the panel is open.
    ''' </summary>
    Private Sub cmdpermissoes_Click(sender As Object, e As EventArgs) Handles cmdpermissoes.Click


        '------------------------------------------------------------------------------------
        'NOVA FEATURE 05.04.2022 
        'MANDATÓRIO SEMPRE SALVAR USUÁRIO PARA A OPERAÇÃO DE PERMISSÕES

        '-----------------------------------------------------------------------
        'VERIFICA QUE EXISTE ID PARA O USUÁRIO ANTES DE AJUSTAR AS PERMISSÕES
        '----------------------------------------------------------------------

        If IsNumeric(lblcodigo.Text) = False Then
            ' Exit Sub leaves before any lookup, so an unsaved user never reaches
            ' classebuscausuarios or salvaconfiguracoesacesso.
            MsgBox("Salve o Usuário antes de ajustar suas permissões de acesso!" & Chr(13) & "Caso queira alterar de usuário existente, volte ou localize seu cadastro.", vbInformation + vbOKOnly, nomeaplicativo)
            Exit Sub 'SAI DA SUB...
        End If

        Dim listapermissoes As New List(Of String)

        ' The lookup reports a missing record as a two-item list whose first item is
        ' "NAOENCONTRADO", and a failure as a list whose first item is "ERRO"; any other list is
        ' taken as the user's rights.
        listapermissoes = classebuscausuarios.Retornalistapermissoesdousuario(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)

        ' The two-item check matches the not-found shape exactly. A longer list whose first item
        ' happens to be "NAOENCONTRADO" is passed on as rights.
        If listapermissoes.Count = 2 AndAlso listapermissoes(0) = "NAOENCONTRADO" Then

            ' salvaconfiguracoesacesso is the same routine behind cmdsalvaacessos. Here its return
            ' value replaces the not-found list, so a user without a rights record gets one saved
            ' before the checkboxes are filled.
            listapermissoes = salvaconfiguracoesacesso()

        End If

        ' A Nothing list from either call, or an ERRO list, ends the load here, before any
        ' checkbox or frame is changed.
        If IsNothing(listapermissoes) OrElse listapermissoes(0) = "ERRO" Then

            FrmTelaPrincipal.StatusServidor.Text = "Não foi Possível carregar Lista de Permissões de Acesso! Verifique sua Conexão..."
            Exit Sub

        End If


        ' The loading panel is set up with the form's Height and Width and then made visible, so
        ' it shows over the form during the long run of assignments below.
        IniciaCarbonCarregando(CarbonCarregando1, "Salvando Permissões...", Height, Width)

        CarbonCarregando1.Visible = True

        FrmTelaPrincipal.StatusServidor.Text = "Carregando Permissões..."
        ' DoEvents after each progress text change lets the status bar and loading panel repaint
        ' between batches, because all the work runs on the UI thread.
        DoEvents()

        'CHECKA CHECKBOXS COM A FUNÇÃO DE LEITURA ACIMA

        chkopcao1.Checked = retornaacessovialistaacesso(listapermissoes, 1)
        chkopcao2.Checked = retornaacessovialistaacesso(listapermissoes, 2)
        chkopcao3.Checked = retornaacessovialistaacesso(listapermissoes, 3)
        chkopcao4.Checked = retornaacessovialistaacesso(listapermissoes, 4)
        chkopcao5.Checked = retornaacessovialistaacesso(listapermissoes, 5)
        chkopcao6.Checked = retornaacessovialistaacesso(listapermissoes, 6)
        chkopcao7.Checked = retornaacessovialistaacesso(listapermissoes, 7)
        chkopcao8.Checked = retornaacessovialistaacesso(listapermissoes, 8)
        chkopcao9.Checked = retornaacessovialistaacesso(listapermissoes, 9)
        chkopcao10.Checked = retornaacessovialistaacesso(listapermissoes, 10)
        chkopcao11.Checked = retornaacessovialistaacesso(listapermissoes, 11)
        chkopcao12.Checked = retornaacessovialistaacesso(listapermissoes, 12)
        chkopcao13.Checked = retornaacessovialistaacesso(listapermissoes, 13)
        chkopcao14.Checked = retornaacessovialistaacesso(listapermissoes, 14)
        chkopcao15.Checked = retornaacessovialistaacesso(listapermissoes, 15)
        chkopcao16.Checked = retornaacessovialistaacesso(listapermissoes, 16)
        chkopcao17.Checked = retornaacessovialistaacesso(listapermissoes, 17)
        chkopcao18.Checked = retornaacessovialistaacesso(listapermissoes, 18)
        chkopcao19.Checked = retornaacessovialistaacesso(listapermissoes, 19)
        chkopcao20.Checked = retornaacessovialistaacesso(listapermissoes, 20)
        chkopcao21.Checked = retornaacessovialistaacesso(listapermissoes, 21)
        chkopcao22.Checked = retornaacessovialistaacesso(listapermissoes, 22)
        chkopcao23.Checked = retornaacessovialistaacesso(listapermissoes, 23)
        chkopcao24.Checked = retornaacessovialistaacesso(listapermissoes, 24)
        chkopcao25.Checked = retornaacessovialistaacesso(listapermissoes, 25)
        chkopcao26.Checked = retornaacessovialistaacesso(listapermissoes, 26)
        chkopcao27.Checked = retornaacessovialistaacesso(listapermissoes, 27)
        chkopcao28.Checked = retornaacessovialistaacesso(listapermissoes, 28)
        chkopcao29.Checked = retornaacessovialistaacesso(listapermissoes, 29)
        chkopcao30.Checked = retornaacessovialistaacesso(listapermissoes, 30)
        chkopcao31.Checked = retornaacessovialistaacesso(listapermissoes, 31)
        chkopcao32.Checked = retornaacessovialistaacesso(listapermissoes, 32)
        chkopcao33.Checked = retornaacessovialistaacesso(listapermissoes, 33)
        chkopcao34.Checked = retornaacessovialistaacesso(listapermissoes, 34)
        chkopcao35.Checked = retornaacessovialistaacesso(listapermissoes, 35)
        chkopcao36.Checked = retornaacessovialistaacesso(listapermissoes, 36)
        chkopcao37.Checked = retornaacessovialistaacesso(listapermissoes, 37)
        chkopcao38.Checked = retornaacessovialistaacesso(listapermissoes, 38)
        chkopcao39.Checked = retornaacessovialistaacesso(listapermissoes, 39)

        ' The 151 assignments run in four batches of 39, 40, 40 and 32. Each batch is preceded by
        ' a progress text change and DoEvents. The batch boundaries only affect what the panel
        ' shows.
        CarbonCarregando1.Text = "Lendo Permissões de Acesso..." & Chr(13) & "Passo 2..."
        DoEvents()

        chkopcao40.Checked = retornaacessovialistaacesso(listapermissoes, 40)
        chkopcao41.Checked = retornaacessovialistaacesso(listapermissoes, 41)
        chkopcao42.Checked = retornaacessovialistaacesso(listapermissoes, 42)
        chkopcao43.Checked = retornaacessovialistaacesso(listapermissoes, 43)
        chkopcao44.Checked = retornaacessovialistaacesso(listapermissoes, 44)
        chkopcao45.Checked = retornaacessovialistaacesso(listapermissoes, 45)
        chkopcao46.Checked = retornaacessovialistaacesso(listapermissoes, 46)
        chkopcao47.Checked = retornaacessovialistaacesso(listapermissoes, 47)
        chkopcao48.Checked = retornaacessovialistaacesso(listapermissoes, 48)
        chkopcao49.Checked = retornaacessovialistaacesso(listapermissoes, 49)
        chkopcao50.Checked = retornaacessovialistaacesso(listapermissoes, 50)
        chkopcao51.Checked = retornaacessovialistaacesso(listapermissoes, 51)
        chkopcao52.Checked = retornaacessovialistaacesso(listapermissoes, 52)
        chkopcao53.Checked = retornaacessovialistaacesso(listapermissoes, 53)
        chkopcao54.Checked = retornaacessovialistaacesso(listapermissoes, 54)
        chkopcao55.Checked = retornaacessovialistaacesso(listapermissoes, 55)
        chkopcao56.Checked = retornaacessovialistaacesso(listapermissoes, 56)
        chkopcao57.Checked = retornaacessovialistaacesso(listapermissoes, 57)
        chkopcao58.Checked = retornaacessovialistaacesso(listapermissoes, 58)
        chkopcao59.Checked = retornaacessovialistaacesso(listapermissoes, 59)
        chkopcao60.Checked = retornaacessovialistaacesso(listapermissoes, 60)
        chkopcao61.Checked = retornaacessovialistaacesso(listapermissoes, 61)
        chkopcao62.Checked = retornaacessovialistaacesso(listapermissoes, 62)
        chkopcao63.Checked = retornaacessovialistaacesso(listapermissoes, 63)
        chkopcao64.Checked = retornaacessovialistaacesso(listapermissoes, 64)
        chkopcao65.Checked = retornaacessovialistaacesso(listapermissoes, 65)
        chkopcao66.Checked = retornaacessovialistaacesso(listapermissoes, 66)
        chkopcao67.Checked = retornaacessovialistaacesso(listapermissoes, 67)
        chkopcao68.Checked = retornaacessovialistaacesso(listapermissoes, 68)
        chkopcao69.Checked = retornaacessovialistaacesso(listapermissoes, 69)
        chkopcao70.Checked = retornaacessovialistaacesso(listapermissoes, 70)
        chkopcao71.Checked = retornaacessovialistaacesso(listapermissoes, 71)
        chkopcao72.Checked = retornaacessovialistaacesso(listapermissoes, 72)
        chkopcao73.Checked = retornaacessovialistaacesso(listapermissoes, 73)
        chkopcao74.Checked = retornaacessovialistaacesso(listapermissoes, 74)
        chkopcao75.Checked = retornaacessovialistaacesso(listapermissoes, 75)
        chkopcao76.Checked = retornaacessovialistaacesso(listapermissoes, 76)
        chkopcao77.Checked = retornaacessovialistaacesso(listapermissoes, 77)
        chkopcao78.Checked = retornaacessovialistaacesso(listapermissoes, 78)
        chkopcao79.Checked = retornaacessovialistaacesso(listapermissoes, 79)

        CarbonCarregando1.Text = "Lendo Permissões de Acesso..." & Chr(13) & "Passo 3..."
        DoEvents()

        chkopcao80.Checked = retornaacessovialistaacesso(listapermissoes, 80)
        chkopcao81.Checked = retornaacessovialistaacesso(listapermissoes, 81)
        chkopcao82.Checked = retornaacessovialistaacesso(listapermissoes, 82)
        chkopcao83.Checked = retornaacessovialistaacesso(listapermissoes, 83)
        chkopcao84.Checked = retornaacessovialistaacesso(listapermissoes, 84)
        chkopcao85.Checked = retornaacessovialistaacesso(listapermissoes, 85)
        chkopcao86.Checked = retornaacessovialistaacesso(listapermissoes, 86)
        chkopcao87.Checked = retornaacessovialistaacesso(listapermissoes, 87)
        chkopcao88.Checked = retornaacessovialistaacesso(listapermissoes, 88)
        chkopcao89.Checked = retornaacessovialistaacesso(listapermissoes, 89)
        chkopcao90.Checked = retornaacessovialistaacesso(listapermissoes, 90)
        chkopcao91.Checked = retornaacessovialistaacesso(listapermissoes, 91)
        chkopcao92.Checked = retornaacessovialistaacesso(listapermissoes, 92)
        chkopcao93.Checked = retornaacessovialistaacesso(listapermissoes, 93)
        chkopcao94.Checked = retornaacessovialistaacesso(listapermissoes, 94)
        chkopcao95.Checked = retornaacessovialistaacesso(listapermissoes, 95)
        chkopcao96.Checked = retornaacessovialistaacesso(listapermissoes, 96)
        chkopcao97.Checked = retornaacessovialistaacesso(listapermissoes, 97)
        chkopcao98.Checked = retornaacessovialistaacesso(listapermissoes, 98)
        chkopcao99.Checked = retornaacessovialistaacesso(listapermissoes, 99)
        chkopcao100.Checked = retornaacessovialistaacesso(listapermissoes, 100)

        chkopcao101.Checked = retornaacessovialistaacesso(listapermissoes, 101)
        chkopcao102.Checked = retornaacessovialistaacesso(listapermissoes, 102)
        chkopcao103.Checked = retornaacessovialistaacesso(listapermissoes, 103)
        chkopcao104.Checked = retornaacessovialistaacesso(listapermissoes, 104)
        chkopcao105.Checked = retornaacessovialistaacesso(listapermissoes, 105)
        chkopcao106.Checked = retornaacessovialistaacesso(listapermissoes, 106)
        chkopcao107.Checked = retornaacessovialistaacesso(listapermissoes, 107)
        chkopcao108.Checked = retornaacessovialistaacesso(listapermissoes, 108)
        chkopcao109.Checked = retornaacessovialistaacesso(listapermissoes, 109)
        chkopcao110.Checked = retornaacessovialistaacesso(listapermissoes, 110)
        chkopcao111.Checked = retornaacessovialistaacesso(listapermissoes, 111)
        chkopcao112.Checked = retornaacessovialistaacesso(listapermissoes, 112)
        chkopcao113.Checked = retornaacessovialistaacesso(listapermissoes, 113)
        chkopcao114.Checked = retornaacessovialistaacesso(listapermissoes, 114)
        chkopcao115.Checked = retornaacessovialistaacesso(listapermissoes, 115)
        chkopcao116.Checked = retornaacessovialistaacesso(listapermissoes, 116)
        chkopcao117.Checked = retornaacessovialistaacesso(listapermissoes, 117)
        chkopcao118.Checked = retornaacessovialistaacesso(listapermissoes, 118)
        chkopcao119.Checked = retornaacessovialistaacesso(listapermissoes, 119)

        CarbonCarregando1.Text = "Lendo Permissões de Acesso..." & Chr(13) & "Finalizando..."
        DoEvents()

        chkopcao120.Checked = retornaacessovialistaacesso(listapermissoes, 120)
        chkopcao121.Checked = retornaacessovialistaacesso(listapermissoes, 121)
        chkopcao122.Checked = retornaacessovialistaacesso(listapermissoes, 122)
        chkopcao123.Checked = retornaacessovialistaacesso(listapermissoes, 123)
        chkopcao124.Checked = retornaacessovialistaacesso(listapermissoes, 124)
        chkopcao125.Checked = retornaacessovialistaacesso(listapermissoes, 125)
        chkopcao126.Checked = retornaacessovialistaacesso(listapermissoes, 126)
        chkopcao127.Checked = retornaacessovialistaacesso(listapermissoes, 127)
        chkopcao128.Checked = retornaacessovialistaacesso(listapermissoes, 128)
        chkopcao129.Checked = retornaacessovialistaacesso(listapermissoes, 129)
        chkopcao130.Checked = retornaacessovialistaacesso(listapermissoes, 130)
        chkopcao131.Checked = retornaacessovialistaacesso(listapermissoes, 131)
        chkopcao132.Checked = retornaacessovialistaacesso(listapermissoes, 132)
        chkopcao133.Checked = retornaacessovialistaacesso(listapermissoes, 133)
        chkopcao134.Checked = retornaacessovialistaacesso(listapermissoes, 134)
        chkopcao135.Checked = retornaacessovialistaacesso(listapermissoes, 135)
        chkopcao136.Checked = retornaacessovialistaacesso(listapermissoes, 136)
        chkopcao137.Checked = retornaacessovialistaacesso(listapermissoes, 137)
        ' Visual Basic names are not case-sensitive, so the capitalised Chkopcao controls follow
        ' the same number-to-right rule as the others.
        Chkopcao138.Checked = retornaacessovialistaacesso(listapermissoes, 138)
        Chkopcao139.Checked = retornaacessovialistaacesso(listapermissoes, 139)
        chkopcao140.Checked = retornaacessovialistaacesso(listapermissoes, 140)
        chkopcao141.Checked = retornaacessovialistaacesso(listapermissoes, 141)
        Chkopcao142.Checked = retornaacessovialistaacesso(listapermissoes, 142)
        chkopcao143.Checked = retornaacessovialistaacesso(listapermissoes, 143)
        chkopcao144.Checked = retornaacessovialistaacesso(listapermissoes, 144)
        chkopcao145.Checked = retornaacessovialistaacesso(listapermissoes, 145)
        Chkopcao146.Checked = retornaacessovialistaacesso(listapermissoes, 146)
        Chkopcao147.Checked = retornaacessovialistaacesso(listapermissoes, 147)
        Chkopcao148.Checked = retornaacessovialistaacesso(listapermissoes, 148)
        Chkopcao149.Checked = retornaacessovialistaacesso(listapermissoes, 149)
        Chkopcao150.Checked = retornaacessovialistaacesso(listapermissoes, 150)
        Chkopcao151.Checked = retornaacessovialistaacesso(listapermissoes, 151)


        ' The frames are switched only after every checkbox is set, so the panel never appears
        ' half-filled.
        framesenha.Visible = False
        framepermissoes.Visible = True
        ' While the rights panel is open, the command frame and toolbar stay disabled so that
        ' other record actions cannot run. Nothing in this handler re-enables them.
        framecomandos.Enabled = False
        BarraFerramentas.Enabled = False

        CarbonCarregando1.Visible = False

        ' This message replaces "Carregando Permissões..." only on the full path. The early exits
        ' for an unsaved user or a failed lookup never reach it.
        FrmTelaPrincipal.StatusServidor.Text = "Permissões Carregadas com Sucesso!"

    End Sub

    ''' <summary>
    ''' Saves the rights currently shown through salvaconfiguracoesacesso. The list that routine
    ''' returns is discarded here, unlike in cmdpermissoes_Click, where it feeds the checkboxes.
    ''' </summary>
    Private Sub cmdsalvaacessos_Click(sender As Object, e As EventArgs) Handles cmdsalvaacessos.Click

        salvaconfiguracoesacesso()

    End Sub

End Class
