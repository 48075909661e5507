' Saves a user's access permissions and handles the photo and the company selector on the user
' registration form. salvaconfiguracoesacesso takes the user code from lblcodigo and clears that
' user's existing accesses. It then passes options 1 to 151, each with its checkbox state, to
' GravarAcesso, and updates the loading overlay between batches. The photo handlers share
' lblcodigo and picfoto and always pass 9 as the first argument to the photo routines. The capture
' component reports back by setting its own Text to "OK" or "CANCELA". MelnoRo1_TextChanged reads
' that value and then clears it.
Imports System.Net.Mail
Imports zalratec
Imports MySqlConnector
Imports [Select].HtmlToPdf
Imports Newtonsoft.Json
Imports System.Web
Partial Public Class FrmCadUsuarios
    Inherits Form

    ''' <summary>
    ''' Returns Nothing when clearing the old accesses fails. Otherwise it returns
    ''' listapermissoesdousuario, which is refreshed only when the edited user is the logged-in one.
    ''' For any other user, the caller gets the logged-in user's list, not the list that was just
    ''' saved.
    ''' </summary>
    Private Function salvaconfiguracoesacesso() As List(Of String)
        ' The code is read once, so every clear and write call in this run uses the same user,
        ' even if the label changes while DoEvents lets other events run.
        Dim codigo As String = lblcodigo.Text


        CarbonCarregando1.IniciaTelaCarregando(App_Path() & "Carregando.gif", "Salvando Permissões...")
        CarbonCarregando1.Visible = True

        FrmTelaPrincipal.StatusServidor.Text = "Salvando Permissões..."
        ' DoEvents pumps the message queue so the overlay and status text repaint before the
        ' blocking database calls start.
        DoEvents()

        ' Clearing comes first so the writes below start from an empty set for this user. On
        ' failure the method stops before any write, hides the overlay and leaves framepermissoes,
        ' framecomandos and BarraFerramentas as they were.
        If excluirAcessos(codigo) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Atualizar Permissões... Verifique sua Conexão"
            CarbonCarregando1.Visible = False
            Return Nothing
        End If


        ' The first argument is the option number and must match the checkbox suffix. For example,
        ' 57 goes with chkopcao57. A new checkbox needs its own call with the next free number,
        ' currently 152.
        GravarAcesso(1, codigo, chkopcao1.Checked)
        GravarAcesso(2, codigo, chkopcao2.Checked)
        GravarAcesso(3, codigo, chkopcao3.Checked)
        GravarAcesso(4, codigo, chkopcao4.Checked)
        GravarAcesso(5, codigo, chkopcao5.Checked)
        GravarAcesso(6, codigo, chkopcao6.Checked)
        GravarAcesso(7, codigo, chkopcao7.Checked)
        GravarAcesso(8, codigo, chkopcao8.Checked)
        GravarAcesso(9, codigo, chkopcao9.Checked)
        GravarAcesso(10, codigo, chkopcao10.Checked)
        GravarAcesso(11, codigo, chkopcao11.Checked)
        GravarAcesso(12, codigo, chkopcao12.Checked)
        GravarAcesso(13, codigo, chkopcao13.Checked)
        GravarAcesso(14, codigo, chkopcao14.Checked)
        GravarAcesso(15, codigo, chkopcao15.Checked)
        GravarAcesso(16, codigo, chkopcao16.Checked)
        GravarAcesso(17, codigo, chkopcao17.Checked)
        GravarAcesso(18, codigo, chkopcao18.Checked)
        GravarAcesso(19, codigo, chkopcao19.Checked)
        GravarAcesso(20, codigo, chkopcao20.Checked)
        GravarAcesso(21, codigo, chkopcao21.Checked)
        GravarAcesso(22, codigo, chkopcao22.Checked)
        GravarAcesso(23, codigo, chkopcao23.Checked)
        GravarAcesso(24, codigo, chkopcao24.Checked)
        GravarAcesso(25, codigo, chkopcao25.Checked)
        GravarAcesso(26, codigo, chkopcao26.Checked)

        ' Batches are split only so the overlay can show progress. The step text has a Chr(13)
        ' line break between the title and the step name, and DoEvents lets the new text paint.
        DoEvents()
        CarbonCarregando1.Text = "Salvando Permissões..." & Chr(13) & "Passo 2..."
        DoEvents()

        GravarAcesso(27, codigo, chkopcao27.Checked)
        GravarAcesso(28, codigo, chkopcao28.Checked)
        GravarAcesso(29, codigo, chkopcao29.Checked)
        GravarAcesso(30, codigo, chkopcao30.Checked)
        GravarAcesso(31, codigo, chkopcao31.Checked)
        GravarAcesso(32, codigo, chkopcao32.Checked)
        GravarAcesso(33, codigo, chkopcao33.Checked)
        GravarAcesso(34, codigo, chkopcao34.Checked)
        GravarAcesso(35, codigo, chkopcao35.Checked)
        GravarAcesso(36, codigo, chkopcao36.Checked)
        GravarAcesso(37, codigo, chkopcao37.Checked)
        GravarAcesso(38, codigo, chkopcao38.Checked)
        GravarAcesso(39, codigo, chkopcao39.Checked)
        GravarAcesso(40, codigo, chkopcao40.Checked)
        GravarAcesso(41, codigo, chkopcao41.Checked)
        GravarAcesso(42, codigo, chkopcao42.Checked)
        GravarAcesso(43, codigo, chkopcao43.Checked)
        GravarAcesso(44, codigo, chkopcao44.Checked)
        GravarAcesso(45, codigo, chkopcao45.Checked)
        GravarAcesso(46, codigo, chkopcao46.Checked)
        GravarAcesso(47, codigo, chkopcao47.Checked)
        GravarAcesso(48, codigo, chkopcao48.Checked)
        GravarAcesso(49, codigo, chkopcao49.Checked)
        GravarAcesso(50, codigo, chkopcao50.Checked)
        GravarAcesso(51, codigo, chkopcao51.Checked)
        GravarAcesso(52, codigo, chkopcao52.Checked)
        GravarAcesso(53, codigo, chkopcao53.Checked)
        GravarAcesso(54, codigo, chkopcao54.Checked)
        GravarAcesso(55, codigo, chkopcao55.Checked)
        GravarAcesso(56, codigo, chkopcao56.Checked)
        GravarAcesso(57, codigo, chkopcao57.Checked)
        GravarAcesso(58, codigo, chkopcao58.Checked)
        GravarAcesso(59, codigo, chkopcao59.Checked)
        GravarAcesso(60, codigo, chkopcao60.Checked)
        GravarAcesso(61, codigo, chkopcao61.Checked)

        CarbonCarregando1.Text = "Salvando Permissões..." & Chr(13) & "Passo 3..."
        DoEvents()

        GravarAcesso(62, codigo, chkopcao62.Checked)
        GravarAcesso(63, codigo, chkopcao63.Checked)
        GravarAcesso(64, codigo, chkopcao64.Checked)
        GravarAcesso(65, codigo, chkopcao65.Checked)
        GravarAcesso(66, codigo, chkopcao66.Checked)
        GravarAcesso(67, codigo, chkopcao67.Checked)
        GravarAcesso(68, codigo, chkopcao68.Checked)
        GravarAcesso(69, codigo, chkopcao69.Checked)
        GravarAcesso(70, codigo, chkopcao70.Checked)
        GravarAcesso(71, codigo, chkopcao71.Checked)
        GravarAcesso(72, codigo, chkopcao72.Checked)
        GravarAcesso(73, codigo, chkopcao73.Checked)
        GravarAcesso(74, codigo, chkopcao74.Checked)
        GravarAcesso(75, codigo, chkopcao75.Checked)
        GravarAcesso(76, codigo, chkopcao76.Checked)
        GravarAcesso(77, codigo, chkopcao77.Checked)
        GravarAcesso(78, codigo, chkopcao78.Checked)
        GravarAcesso(79, codigo, chkopcao79.Checked)
        GravarAcesso(80, codigo, chkopcao80.Checked)
        GravarAcesso(81, codigo, chkopcao81.Checked)
        GravarAcesso(82, codigo, chkopcao82.Checked)
        GravarAcesso(83, codigo, chkopcao83.Checked)
        GravarAcesso(84, codigo, chkopcao84.Checked)
        GravarAcesso(85, codigo, chkopcao85.Checked)
        GravarAcesso(86, codigo, chkopcao86.Checked)
        GravarAcesso(87, codigo, chkopcao87.Checked)
        GravarAcesso(88, codigo, chkopcao88.Checked)
        GravarAcesso(89, codigo, chkopcao89.Checked)
        GravarAcesso(90, codigo, chkopcao90.Checked)
        GravarAcesso(91, codigo, chkopcao91.Checked)
        DoEvents()
        CarbonCarregando1.Text = "Salvando Permissões..." & Chr(13) & "Passo 4..."
        DoEvents()

        GravarAcesso(92, codigo, chkopcao92.Checked)
        GravarAcesso(93, codigo, chkopcao93.Checked)
        GravarAcesso(94, codigo, chkopcao94.Checked)
        GravarAcesso(95, codigo, chkopcao95.Checked)
        GravarAcesso(96, codigo, chkopcao96.Checked)
        GravarAcesso(97, codigo, chkopcao97.Checked)
        GravarAcesso(98, codigo, chkopcao98.Checked)
        GravarAcesso(99, codigo, chkopcao99.Checked)
        GravarAcesso(100, codigo, chkopcao100.Checked)
        GravarAcesso(101, codigo, chkopcao101.Checked)
        GravarAcesso(102, codigo, chkopcao102.Checked)
        GravarAcesso(103, codigo, chkopcao103.Checked)
        GravarAcesso(104, codigo, chkopcao104.Checked)
        GravarAcesso(105, codigo, chkopcao105.Checked)
        GravarAcesso(106, codigo, chkopcao106.Checked)
        GravarAcesso(107, codigo, chkopcao107.Checked)
        GravarAcesso(108, codigo, chkopcao108.Checked)
        GravarAcesso(109, codigo, chkopcao109.Checked)
        GravarAcesso(110, codigo, chkopcao110.Checked)
        GravarAcesso(111, codigo, chkopcao111.Checked)
        GravarAcesso(112, codigo, chkopcao112.Checked)
        GravarAcesso(113, codigo, chkopcao113.Checked)
        GravarAcesso(114, codigo, chkopcao114.Checked)
        GravarAcesso(115, codigo, chkopcao115.Checked)
        GravarAcesso(116, codigo, chkopcao116.Checked)
        GravarAcesso(117, codigo, chkopcao117.Checked)
        GravarAcesso(118, codigo, chkopcao118.Checked)
        GravarAcesso(119, codigo, chkopcao119.Checked)

        DoEvents()

        GravarAcesso(120, codigo, chkopcao120.Checked)
        GravarAcesso(121, codigo, chkopcao121.Checked)
        GravarAcesso(122, codigo, chkopcao122.Checked)
        GravarAcesso(123, codigo, chkopcao123.Checked)
        GravarAcesso(124, codigo, chkopcao124.Checked)
        GravarAcesso(125, codigo, chkopcao125.Checked)
        GravarAcesso(126, codigo, chkopcao126.Checked)
        GravarAcesso(127, codigo, chkopcao127.Checked)
        GravarAcesso(128, codigo, chkopcao128.Checked)
        GravarAcesso(129, codigo, chkopcao129.Checked)
        GravarAcesso(130, codigo, chkopcao130.Checked)
        GravarAcesso(131, codigo, chkopcao131.Checked)

        CarbonCarregando1.Text = "Salvando Permissões..." & Chr(13) & "Finalizando..."
        DoEvents()

        GravarAcesso(132, codigo, chkopcao132.Checked)
        GravarAcesso(133, codigo, chkopcao133.Checked)
        GravarAcesso(134, codigo, chkopcao134.Checked)
        GravarAcesso(135, codigo, chkopcao135.Checked)
        GravarAcesso(136, codigo, chkopcao136.Checked)
        GravarAcesso(137, codigo, chkopcao137.Checked)
        ' Visual Basic identifiers are case-insensitive, so Chkopcao138 and chkopcao138 name the
        ' same control. The capital C changes nothing.
        GravarAcesso(138, codigo, Chkopcao138.Checked)
        GravarAcesso(139, codigo, Chkopcao139.Checked)

        GravarAcesso(140, codigo, chkopcao140.Checked)
        GravarAcesso(141, codigo, chkopcao141.Checked)
        GravarAcesso(142, codigo, Chkopcao142.Checked)
        GravarAcesso(143, codigo, chkopcao143.Checked)
        GravarAcesso(144, codigo, chkopcao144.Checked)
        GravarAcesso(145, codigo, chkopcao145.Checked)
        GravarAcesso(146, codigo, Chkopcao146.Checked)
        GravarAcesso(147, codigo, Chkopcao147.Checked)
        GravarAcesso(148, codigo, Chkopcao148.Checked)
        GravarAcesso(149, codigo, Chkopcao149.Checked)
        GravarAcesso(150, codigo, Chkopcao150.Checked)
        GravarAcesso(151, codigo, Chkopcao151.Checked)

        ' The in-memory permission list belongs to the signed-in session. Reloading it here makes
        ' the logged-in user's own new rights apply at once, without signing in again.
        If CodigoUsuarioLogado = lblcodigo.Text Then
            listapermissoesdousuario.Clear()
            listapermissoesdousuario = classebuscausuarios.Retornalistapermissoesdousuario(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
        End If

        ' The overlay is hidden and the command frame and toolbar are re-enabled only on this
        ' success path. The permissions frame is closed after the save.
        CarbonCarregando1.Visible = False
        framecomandos.Enabled = True
        BarraFerramentas.Enabled = True
        framepermissoes.Visible = False

        FrmTelaPrincipal.StatusServidor.Text = "Permissões de Acesso Gravadas com Sucesso!"

        Return listapermissoesdousuario

    End Function
    ''' <summary>
    ''' Acts as a toggle based on the frame height. Above 50 the selector counts as open and shrinks
    ''' to a 30-pixel strip. Otherwise CarbonFind1 is started with the fixed arguments shown and the
    ''' frame grows to 287 pixels. The method has no Handles clause, so it runs only if it is wired
    ''' up elsewhere.
    ''' </summary>
    Private Sub cmdbuscaempresas_Click(sender As Object, e As EventArgs)
        If Frameselecioneempresa.Height > 50 Then
            Frameselecioneempresa.Size = New Size(714, 30)
        Else
            CarbonFind1.IniciaCarbonFind(8, True, tipobasedados, ConexaoClienteCrypt, 1)
            Frameselecioneempresa.Size = New Size(714, 287)
        End If

    End Sub

    ''' <summary>
    ''' Checkbox states are read only at save time in salvaconfiguracoesacesso, so these
    ''' CheckedChanged handlers have no work to do.
    ''' </summary>
    Private Sub chkopcao118_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcao118.CheckedChanged

    End Sub

    Private Sub chkopcao119_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcao119.CheckedChanged

    End Sub

    Private Sub chkopcao117_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcao117.CheckedChanged

    End Sub

    Private Sub chkopcao116_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcao116.CheckedChanged

    End Sub

    Private Sub chkopcao45_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcao45.CheckedChanged

    End Sub

    Private Sub chkopcao113_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcao113.CheckedChanged

    End Sub

    Private Sub chkopcao114_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcao114.CheckedChanged

    End Sub

    Private Sub chkopcao115_CheckedChanged(sender As Object, e As EventArgs) Handles chkopcao115.CheckedChanged

    End Sub

    Private Sub CarbonFind1_Load(sender As Object, e As EventArgs) Handles CarbonFind1.Load

    End Sub

    ''' <summary>
    ''' The caption always describes the next action. When the box is checked, it offers to uncheck,
    ''' and every checkbox on the form (Me) is marked. Unchecking clears them all again.
    ''' </summary>
    Private Sub chkmarcachecks_CheckedChanged(sender As Object, e As EventArgs) Handles chkmarcachecks.CheckedChanged
        If chkmarcachecks.Checked = True Then
            chkmarcachecks.Text = "DESMARCAR TODAS AS PERMISSÕES"
            Marcartodoscheckbox(Me)
        Else
            chkmarcachecks.Text = "CLIQUE PARA MARCAR TODAS AS PERMISSÕES PARA O USUÁRIO"
            DESMarcartodoscheckbox(Me)
        End If
    End Sub

    ''' <summary>
    ''' Cancels without saving. The checkbox states are left untouched. voltaajustasenha(True) runs
    ''' first, then both the permissions and password frames are hidden and the command frame and
    ''' toolbar are re-enabled.
    ''' </summary>
    Private Sub cmdcancelapermissoes_Click(sender As Object, e As EventArgs) Handles cmdcancelapermissoes.Click
        voltaajustasenha(True)
        framepermissoes.Visible = False
        framesenha.Visible = False
        framecomandos.Enabled = True
        BarraFerramentas.Enabled = True
    End Sub

    ''' <summary>
    ''' The user record is saved with False before the capture starts, so the code in lblcodigo
    ''' refers to a stored record when the photo is linked to it.
    ''' </summary>
    Private Sub Piccapturafoto_Click(sender As Object, e As EventArgs) Handles Piccapturafoto.Click
        SalvarRegistrousuario(False)
        ' If the capture device cannot start, only a status message is shown. The component is
        ' still made visible so the user can choose a file instead.
        If MelnoRo1.IniciaComponentecapturafoto(9, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Dispositivo de Captura não encontrado! Utilize a opção Selecionar Arquivo!"
        End If
        MelnoRo1.Visible = True
    End Sub

    Private Sub MelnoRo1_Load(sender As Object, e As EventArgs) Handles MelnoRo1.Load

    End Sub

    ''' <summary>
    ''' "OK" copies the captured picture into picfoto, and "CANCELA" hides the component. Resetting
    ''' Text to an empty string lets the same value raise this event again next time. The reset
    ''' itself raises TextChanged with an empty Text, which matches neither branch.
    ''' </summary>
    Private Sub MelnoRo1_TextChanged(sender As Object, e As EventArgs) Handles MelnoRo1.TextChanged
        If MelnoRo1.Text = "OK" Then
            picfoto.Image = MelnoRo1.Picture.Image
        End If
        If MelnoRo1.Text = "CANCELA" Then
            MelnoRo1.Visible = False
        End If
        MelnoRo1.Text = ""
    End Sub

    Private Sub Picexcluifoto_Click(sender As Object, e As EventArgs) Handles Picexcluifoto.Click
        ' MsgBoxStyle.Question plus vbYesNo shows a question icon with Yes and No buttons. Only
        ' Yes deletes anything.
        If MsgBox("Deseja Excluir a foto atual?", MsgBoxStyle.Question + vbYesNo, nomeaplicativo) = MsgBoxResult.Yes Then

            Dim classefotos As DadosFotos = New DadosFotos()
            ' The stored photo is removed first, then the delete button is disabled so a second
            ' delete cannot be asked for on an empty picture. After that, the on-screen image and
            ' the local copy for this code are cleared.
            classefotos.Excluirfotos(9, lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
            Picexcluifoto.Enabled = False
            picfoto.Image = Nothing
            ApagaFotoLocalJanela(lblcodigo.Text, picfoto, 9)


        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The company list is filled first, then the catch-all entry is added and
    ''' chosen as the default. Only then does NovoCadastroUsuarios reset the form for a new user.
    ''' </summary>
    Private Sub FrmCadUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregaComboEmpresas(ComboEmpresas)
        ComboEmpresas.Items.Add("PERMITIDO(A) CONTROLAR TODAS AS EMPRESAS")
        ComboEmpresas.Text = "PERMITIDO(A) CONTROLAR TODAS AS EMPRESAS"
        NovoCadastroUsuarios()

    End Sub

    ''' <summary>
    ''' Loads the photo stored under the code in lblcodigo into picfoto. It uses the same 9 as the
    ''' capture and delete calls, so all three act on the same photo.
    ''' </summary>
    Private Sub Piccarregafoto_Click(sender As Object, e As EventArgs) Handles Piccarregafoto.Click
        PreencheFotoJanela(lblcodigo.Text, picfoto, 9, True)
    End Sub

    Private Sub FramePrincipal_Paint(sender As Object, e As PaintEventArgs) Handles FramePrincipal.Paint

    End Sub
End Class
