' Moves the settings screen's values between its controls and their stores. Those stores are the
' per-user registry, for the default path and the Windows Run entry, and the classeconfiguracoes
' store, keyed by code strings for text, flag and integer options. salvaconfiguracoes fills blank
' numeric boxes with defaults, writes each control under its code and updates the Run entry. The
' Load handler reads the same codes back, so a code added on one side needs its twin on the other,
' using the matching store method. Loading assigns checkbox and text values one by one, which
' fires their change handlers, so the order of the reads decides what those handlers see. The
' other handlers keep the server-time preview ticking, tie dependent options together, push
' config.ini to the server, restore factory values and edit the sector list.
Imports Sistema.Classes
Imports System.Data
Imports zalratec
Imports System.Security.Cryptography
Imports MelnoRo.Imagens

Partial Public Class FrmConfiguracoes
    Inherits Form

    ''' <summary>
    ''' Writes every control to its store. mensagem only decides whether the closing prompt appears;
    ''' the status line is updated either way. Exceptions from the Run-key helpers propagate out of
    ''' this method.
    ''' </summary>
    Private Sub salvaconfiguracoes(ByVal mensagem As Boolean)

        ' Registry key names are case-insensitive, so the load handler finds "Carbonservices". Value
        ' names are written as App_Path and the load handler read them ("CaminhoPadrao"), since
        ' Mono's registry tells value names apart by case.
        If ChkUtilizarCaminhopadrao.Checked = True Then
            Dim Key As Microsoft.Win32.RegistryKey
            ' OpenSubKey with True opens Software for writing, and CreateSubKey returns
            ' CarbonServices whether or not it already exists, so both branches also work on a
            ' first run.
            Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("CarbonServices")
            Key.SetValue("UtilizaCaminho", "True")
            Key.SetValue("CaminhoPadrao", txtcaminhopadrao.Text)
        Else
            Dim Key As Microsoft.Win32.RegistryKey
            Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True).CreateSubKey("CarbonServices")
            ' With the option off, the stored path is blanked rather than left behind, so the load
            ' handler fills the path box with an empty string.
            Key.SetValue("UtilizaCaminho", "False")
            Key.SetValue("CaminhoPadrao", "")
        End If

        ' A blank or non-numeric tolerance becomes 10. The value is written back into the box, so
        ' the user sees the value that the integer write near the end actually stores.
        If Txttolerancia.Text.Trim = "" Or IsNumeric(Txttolerancia.Text) = False Then
            Txttolerancia.Text = "10"
        End If

        Dim analiseponto As Integer = 0

        ' The two radio buttons collapse to 0 or 1, and anything other than optanalisasintetico1
        ' counts as 0. The load handler maps "0" and "1" back to the same buttons.
        If optanalisasintetico1.Checked = True Then

            analiseponto = 1

        Else

            analiseponto = 0

        End If


        ' These defaults must run before the Gravar_opcaoint_padrao calls below, which save the
        ' box text as it stands; for example, an interval of "abc" is saved as "03".
        If TxtIntervalo.Text = "" Or IsNumeric(TxtIntervalo.Text) = False Then
            TxtIntervalo.Text = "03"
        End If

        If txttempoexibicao.Text = "" Or IsNumeric(txttempoexibicao.Text) = False Then
            txttempoexibicao.Text = "05"
        End If

        ' Each text code here must match the code passed to Retorna_opcaotexto_padrao in the load
        ' handler. The same code string under another method, such as "03" here and in
        ' Gravar_opcao_padrao, is paired separately on load.
        classeconfiguracoes.Gravar_opcaotexto_padrao("02", txtcaminhosom.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("03", Txtminutosbancodehoras.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("57", txtpercentualsintetico.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("58", txttemposintetico.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("62", txtpercentualnoturno.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("63", txtinicionoturno.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("64", txtfimnoturno.Text, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcaotexto_padrao("68", txthoraentradaturno1.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("69", txthoraentradaturno2.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("70", txthoraentradaturno3.Text, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcaotexto_padrao("71", txthorafimturno1.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("72", txthorafimturno2.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("73", txthorafimturno3.Text, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcaotexto_padrao("77", TxtAjuste.Text, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcaotexto_padrao("97", Txttempotoleranciaatraso.Text, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcaotexto_padrao("121", txtpercentualfolga.Text, Carbon.FuncoesGerais.App_Path)

        ' The combo's text is stored verbatim. On load, an empty stored value selects the first
        ' item instead.
        classeconfiguracoes.Gravar_opcaotexto_padrao("129", ComboUTC.Text, Carbon.FuncoesGerais.App_Path)


        classeconfiguracoes.Gravar_opcaotexto_padrao("130", txtpercentualhe2.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("131", txtpercentualferiado.Text, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcaotexto_padrao("132", TxthorarioSincroniza.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("133", Txttempotoleranciaatrasoretorno.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("134", TxtIdentificadorREP.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("08", txtservidorsmtp.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("09", txtusuariosmtp.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("10", txtportasmtp.Text, Carbon.FuncoesGerais.App_Path)
        ' The password goes through Crypto.Encrypt before storage, and the load handler reverses
        ' it with Decrypt and the same key string, so the two calls must change together.
        classeconfiguracoes.Gravar_opcaotexto_padrao("11", zalratec.Criptografia.Crypto.Encrypt(txtsenhasmtp.Text, "CHAVE_CRIPTOGRAFIA"), Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("102", txtemailremetente.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaotexto_padrao("112", comboporta3.Text, Carbon.FuncoesGerais.App_Path)
        ' Flag options take the checkbox Boolean directly and come back through
        ' Retorna_opcao_padrao into Checked.
        classeconfiguracoes.Gravar_opcao_padrao("109", chkutilizaremetentesmtp.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("27", chkenviacopia.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("03", ChkDigitacaoeBarras.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("04", Chkocultacaracter.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("09", chkrodaperelatorio.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("10", Chkimprimelogorelatorio.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("11", chkhoramundial.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("13", ChkModocoletaauto.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("22", chkimprimecomprovante.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("23", chkemitesom.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("28", chkenviaemaildeponto.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("32", Chkidentificaestacao.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("33", Chkocultajanela.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("42", Chkatribuidiafolgaferiado.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("51", Chksolicitaconfirmacao.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("56", Chkrestaurabaseofflinefuncionarios.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("80", chkcabecalho.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("85", chkgeralistasetores.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("92", chkbloquearmultiplasaberturas.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("97", chkhabilitaemissaoponto.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("99", chkfaltabanco.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("138", CHKCartaoproximidade.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("154", chknaopermitesetoresdiferentes.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("158", Chkincluiespacocomprovante.Checked, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcao_padrao("162", Chkmsgatrasado.Checked, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcao_padrao("183", Chkincluicargo.Checked, Carbon.FuncoesGerais.App_Path)

        classeconfiguracoes.Gravar_opcao_padrao("186", Chkpreeenchecomcep.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("195", Chkenviaemailconfirmarep.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("204", chkproxy.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("206", Chkselecionaimpressora.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("207", Chkiniciaoffline.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("208", ChkSincroniza.Checked, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcao_padrao("209", Chknotificaemailatraso.Checked, Carbon.FuncoesGerais.App_Path)
        ' This code and 8720 are written through FuncoesGerais.Configuracoes, while the load
        ' handler reads both through classeconfiguracoes.
        Carbon.FuncoesGerais.Configuracoes.Gravar_opcao_padrao("8024", Chkincluisetorconvencional.Checked, Carbon.FuncoesGerais.App_Path)

        ' Integer options are passed the box text, or CStr of the radio value, and the load
        ' handler reads them back as strings into the same boxes.
        classeconfiguracoes.Gravar_opcaoint_padrao("03", txttempoexibicao.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaoint_padrao("10", TxtIntervalo.Text, Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaoint_padrao("11", CStr(analiseponto), Carbon.FuncoesGerais.App_Path)
        classeconfiguracoes.Gravar_opcaoint_padrao("24", Txttolerancia.Text, Carbon.FuncoesGerais.App_Path)
        Carbon.FuncoesGerais.Configuracoes.Gravar_opcao_padrao("8720", Chkiniciacomwindows.Checked, Carbon.FuncoesGerais.App_Path)
        ' The stored flag and the Run entry are updated together on every save. Unchecking
        ' therefore calls the remover even if no entry was ever added, and the remover tolerates
        ' that.
        If Chkiniciacomwindows.Checked = True Then
            AdicionarAplicacaoAoIniciar(Carbon.FuncoesGerais.App_Path)
        Else
            RemoverAplicacaoAoIniciar(Carbon.FuncoesGerais.App_Path)
        End If

        ' Me.Close only happens after a Yes answer, but the status line below is set in every
        ' case, even after the form has closed.
        If mensagem = True Then
            If MsgBox("Configurações Gravadas com Sucesso!" & vbCr & "Deseja Abandonar esta janela?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Carbon.FuncoesGerais.nomeaplicativo) = MsgBoxResult.Yes Then

                Me.Close()
            End If
        End If
        FrmTelaPrincipal.StatusServidor.Text = "Configurações Gravadas com Sucesso!"
    End Sub
    ''' <summary>
    ''' Reads every store back into the controls. Assigning Checked, Text or SelectedIndex raises
    ''' the matching change handlers, so the order of the reads below matters wherever a handler
    ''' depends on other controls.
    ''' </summary>
    Private Sub FrmConfiguracoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The port combo is filled first, so the stored port text assigned later can match an
        ' existing item.
        carregaportasdiponiveis(comboporta3)
        Dim chave As Microsoft.Win32.RegistryKey
        chave = Microsoft.Win32.Registry.CurrentUser
        ' The key is opened read-only. If no save has ever created it, the path controls keep
        ' their designer values.
        chave = chave.OpenSubKey("Software\Carbonservices")
        If Not IsNothing(chave) Then
            Dim utilizacaminhopadrao As Object
            Dim caminhopadrao As Object

            utilizacaminhopadrao = chave.GetValue("UtilizaCaminho")
            caminhopadrao = chave.GetValue("CaminhoPadrao")
            ' The value is read as Object and compared late-bound. A missing value is Nothing,
            ' which VB compares as an empty string, so the box ends up unchecked.
            If utilizacaminhopadrao = "True" Then
                ChkUtilizarCaminhopadrao.Checked = True
            Else
                ChkUtilizarCaminhopadrao.Checked = False
            End If
            txtcaminhopadrao.Text = caminhopadrao

        End If

        txtcaminhosom.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("02", Carbon.FuncoesGerais.App_Path)
        Txtminutosbancodehoras.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("03", Carbon.FuncoesGerais.App_Path)
        txtpercentualnoturno.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("62", Carbon.FuncoesGerais.App_Path)
        txtinicionoturno.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("63", Carbon.FuncoesGerais.App_Path)
        txtfimnoturno.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("64", Carbon.FuncoesGerais.App_Path)

        txthoraentradaturno1.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("68", Carbon.FuncoesGerais.App_Path)
        txthoraentradaturno2.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("69", Carbon.FuncoesGerais.App_Path)
        txthoraentradaturno3.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("70", Carbon.FuncoesGerais.App_Path)

        txthorafimturno1.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("71", Carbon.FuncoesGerais.App_Path)
        txthorafimturno2.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("72", Carbon.FuncoesGerais.App_Path)
        txthorafimturno3.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("73", Carbon.FuncoesGerais.App_Path)

        ' TxtAjuste and the UTC combo are filled before chkhoramundial is set below, so that
        ' handler's server-time lookup uses the stored zone and adjustment. Each of these
        ' assignments also fires its own change handler, which runs the same lookup.
        TxtAjuste.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("77", Carbon.FuncoesGerais.App_Path)

        txtpercentualfolga.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("121", Carbon.FuncoesGerais.App_Path)

        Dim UTCconfigurada As String = classeconfiguracoes.Retorna_opcaotexto_padrao("129", Carbon.FuncoesGerais.App_Path)

        ' An empty stored zone selects item 0, so the combo shows a zone rather than an empty text
        ' for the time lookups.
        If UTCconfigurada = "" Then
            ComboUTC.SelectedIndex = 0
        Else
            ComboUTC.Text = UTCconfigurada
        End If

        txtpercentualhe2.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("130", Carbon.FuncoesGerais.App_Path)
        txtpercentualferiado.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("131", Carbon.FuncoesGerais.App_Path)


        TxthorarioSincroniza.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("132", Carbon.FuncoesGerais.App_Path)

        Txttempotoleranciaatrasoretorno.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("133", Carbon.FuncoesGerais.App_Path)

        TxtIdentificadorREP.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("134", Carbon.FuncoesGerais.App_Path)

        ChkDigitacaoeBarras.Checked = classeconfiguracoes.Retorna_opcao_padrao("03", Carbon.FuncoesGerais.App_Path)
        Chkocultacaracter.Checked = classeconfiguracoes.Retorna_opcao_padrao("04", Carbon.FuncoesGerais.App_Path)
        chkrodaperelatorio.Checked = classeconfiguracoes.Retorna_opcao_padrao("09", Carbon.FuncoesGerais.App_Path)
        Chkimprimelogorelatorio.Checked = classeconfiguracoes.Retorna_opcao_padrao("10", Carbon.FuncoesGerais.App_Path)
        ' Setting this to True fires chkhoramundial_CheckedChanged, which enables the server-time
        ' frame and starts the timer. The proxy flag it passes is whatever the checkbox holds at
        ' that moment, because chkproxy is loaded further down.
        chkhoramundial.Checked = classeconfiguracoes.Retorna_opcao_padrao("11", Carbon.FuncoesGerais.App_Path)
        ' Auto collection is loaded before the hide-window flag. If it comes back False, its
        ' handler disables and clears Chkocultajanela, and the stored hide-window value is then
        ' assigned on top of that.
        ChkModocoletaauto.Checked = classeconfiguracoes.Retorna_opcao_padrao("13", Carbon.FuncoesGerais.App_Path)
        chkimprimecomprovante.Checked = classeconfiguracoes.Retorna_opcao_padrao("22", Carbon.FuncoesGerais.App_Path)
        chkemitesom.Checked = classeconfiguracoes.Retorna_opcao_padrao("23", Carbon.FuncoesGerais.App_Path)
        chkenviaemaildeponto.Checked = classeconfiguracoes.Retorna_opcao_padrao("28", Carbon.FuncoesGerais.App_Path)

        ' When True, this fires a handler that fills Lblnomeestacao with the first element
        ' returned by RetornanomeeiplocaldoPC.
        Chkidentificaestacao.Checked = classeconfiguracoes.Retorna_opcao_padrao("32", Carbon.FuncoesGerais.App_Path)
        Chkocultajanela.Checked = classeconfiguracoes.Retorna_opcao_padrao("33", Carbon.FuncoesGerais.App_Path)

        Chkatribuidiafolgaferiado.Checked = classeconfiguracoes.Retorna_opcao_padrao("42", Carbon.FuncoesGerais.App_Path)
        Chksolicitaconfirmacao.Checked = classeconfiguracoes.Retorna_opcao_padrao("51", Carbon.FuncoesGerais.App_Path)
        Chkrestaurabaseofflinefuncionarios.Checked = classeconfiguracoes.Retorna_opcao_padrao("56", Carbon.FuncoesGerais.App_Path)
        chkcabecalho.Checked = classeconfiguracoes.Retorna_opcao_padrao("80", Carbon.FuncoesGerais.App_Path)
        chkgeralistasetores.Checked = classeconfiguracoes.Retorna_opcao_padrao("85", Carbon.FuncoesGerais.App_Path)
        chkbloquearmultiplasaberturas.Checked = classeconfiguracoes.Retorna_opcao_padrao("92", Carbon.FuncoesGerais.App_Path)
        chkhabilitaemissaoponto.Checked = classeconfiguracoes.Retorna_opcao_padrao("97", Carbon.FuncoesGerais.App_Path)
        chkfaltabanco.Checked = classeconfiguracoes.Retorna_opcao_padrao("99", Carbon.FuncoesGerais.App_Path)
        CHKCartaoproximidade.Checked = classeconfiguracoes.Retorna_opcao_padrao("138", Carbon.FuncoesGerais.App_Path)

        chknaopermitesetoresdiferentes.Checked = classeconfiguracoes.Retorna_opcao_padrao("154", Carbon.FuncoesGerais.App_Path)
        Chkincluiespacocomprovante.Checked = classeconfiguracoes.Retorna_opcao_padrao("158", Carbon.FuncoesGerais.App_Path)
        Chkmsgatrasado.Checked = classeconfiguracoes.Retorna_opcao_padrao("162", Carbon.FuncoesGerais.App_Path)
        Chkincluicargo.Checked = classeconfiguracoes.Retorna_opcao_padrao("183", Carbon.FuncoesGerais.App_Path)
        Chkpreeenchecomcep.Checked = classeconfiguracoes.Retorna_opcao_padrao("186", Carbon.FuncoesGerais.App_Path)
        Chkenviaemailconfirmarep.Checked = classeconfiguracoes.Retorna_opcao_padrao("195", Carbon.FuncoesGerais.App_Path)
        ' A stored True here fires chkproxy_CheckedChanged, so the slowdown warning box also
        ' appears while the form loads.
        chkproxy.Checked = classeconfiguracoes.Retorna_opcao_padrao("204", Carbon.FuncoesGerais.App_Path)
        Chkselecionaimpressora.Checked = classeconfiguracoes.Retorna_opcao_padrao("206", Carbon.FuncoesGerais.App_Path)
        Chkiniciaoffline.Checked = classeconfiguracoes.Retorna_opcao_padrao("207", Carbon.FuncoesGerais.App_Path)
        ChkSincroniza.Checked = classeconfiguracoes.Retorna_opcao_padrao("208", Carbon.FuncoesGerais.App_Path)
        Chknotificaemailatraso.Checked = classeconfiguracoes.Retorna_opcao_padrao("209", Carbon.FuncoesGerais.App_Path)
        Chkincluisetorconvencional.Checked = classeconfiguracoes.Retorna_opcao_padrao("8024", Carbon.FuncoesGerais.App_Path)
        Chkiniciacomwindows.Checked = classeconfiguracoes.Retorna_opcao_padrao("8720", Carbon.FuncoesGerais.App_Path)

        txtservidorsmtp.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("08", Carbon.FuncoesGerais.App_Path)
        txtusuariosmtp.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("09", Carbon.FuncoesGerais.App_Path)
        txtportasmtp.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("10", Carbon.FuncoesGerais.App_Path)

        Dim senha As String

        senha = classeconfiguracoes.Retorna_opcaotexto_padrao("11", Carbon.FuncoesGerais.App_Path)


        ' Decrypt runs only for a non-blank stored value; otherwise the password box keeps its
        ' designer text.
        If senha.Trim <> "" Then
            txtsenhasmtp.Text = zalratec.Criptografia.Crypto.Decrypt(senha, "CHAVE_CRIPTOGRAFIA")
        End If

        Txttempotoleranciaatraso.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("97", Carbon.FuncoesGerais.App_Path)
        Txttempotoleranciaatrasoretorno.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("133", Carbon.FuncoesGerais.App_Path)
        txtemailremetente.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("102", Carbon.FuncoesGerais.App_Path)
        txtpercentualsintetico.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("57", Carbon.FuncoesGerais.App_Path)
        txttemposintetico.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("58", Carbon.FuncoesGerais.App_Path)
        comboporta3.Text = classeconfiguracoes.Retorna_opcaotexto_padrao("112", Carbon.FuncoesGerais.App_Path)
        chkutilizaremetentesmtp.Checked = classeconfiguracoes.Retorna_opcao_padrao("109", Carbon.FuncoesGerais.App_Path)
        chkenviacopia.Checked = classeconfiguracoes.Retorna_opcao_padrao("27", Carbon.FuncoesGerais.App_Path)

        TxtIntervalo.Text = classeconfiguracoes.Retorna_opcaoint_padrao("10", Carbon.FuncoesGerais.App_Path)

        ' Values other than "0" or "1" match no case and leave both radio buttons as designed.
        Dim tipoanalise As String = classeconfiguracoes.Retorna_opcaoint_padrao("11", Carbon.FuncoesGerais.App_Path)

        Select Case tipoanalise

            Case "0"

                optanalisasintetico0.Checked = True

            Case "1"

                optanalisasintetico1.Checked = True

        End Select

        txttempoexibicao.Text = classeconfiguracoes.Retorna_opcaoint_padrao("03", Carbon.FuncoesGerais.App_Path)

        Txttolerancia.Text = classeconfiguracoes.Retorna_opcaoint_padrao("24", Carbon.FuncoesGerais.App_Path)

        ' The reader code is only read here. It is shown in lblleitor and passed to
        ' verificatipoleitor with the description label and picture box, and salvaconfiguracoes
        ' never writes it back.
        lblleitor.Text = classeconfiguracoes.Retorna_opcaoint_padrao("02", Carbon.FuncoesGerais.App_Path)

        verificatipoleitor(lblleitor.Text, lblleitordescrito, PicLeitorDetectado)

        FrmTelaPrincipal.StatusServidor.Text = "Configurações Carregadas com Sucesso!"
    End Sub

    ''' <summary>
    ''' Adds a value to the current user's Run key, named by caminho (the App_Path passed by
    ''' salvaconfiguracoes), whose data is the quoted executable path. The quotes keep a path
    ''' containing spaces as one command. CreateSubKey opens the key if it exists, and Using closes
    ''' it.
    ''' </summary>
    Sub AdicionarAplicacaoAoIniciar(ByVal caminho As String)
        Try
            Using ProgRunKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                ProgRunKey.SetValue(caminho, """" & Application.ExecutablePath & """")
            End Using
        Catch
            ' A bare Throw rethrows the original exception with its stack, so registry failures
            ' reach salvaconfiguracoes just as they would without the Try.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the Run value under the same name the adder uses. Passing False makes a missing
    ''' value a no-op instead of an exception.
    ''' </summary>
    Sub RemoverAplicacaoAoIniciar(ByVal caminho As String)
        Try
            Using ProgRunKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                ProgRunKey.DeleteValue(caminho, False)
            End Using
        Catch
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' A numeric return from the restore call is treated as success. Any other return leaves the
    ''' form open and shows no message.
    ''' </summary>
    Private Sub cmdrestaurar_Click(sender As Object, e As EventArgs) Handles cmdrestaurar.Click

        Dim retorno As String

        retorno = classeconfiguracoes.Restauraconfiguracoespadraodosistema(ConexaoClienteCNPJ, Carbon.FuncoesGerais.App_Path, Carbon.FuncoesGerais.ConexaoClienteCrypt)

        If IsNumeric(retorno) = True Then

            Me.Close()

            ' The screen is opened again with 1, as after a restore from the server, so the
            ' factory values are shown; its load sets the status line, hence the message after it.
            FrmTelaPrincipal.chamatelaconfiguracoes(1)

            FrmTelaPrincipal.StatusServidor.Text = "Configuração de Fábrica Restaurada!"

        End If

    End Sub
    ''' <summary>
    ''' Uploads config.ini to the server for the client identified by ConexaoClienteCNPJ. It first
    ''' checks permission code 79 and, when mensagem is True, asks for a Yes/No confirmation.
    ''' </summary>
    Private Sub GravarConfiguracoesnoservidor(ByVal mensagem As Boolean)

        Dim configuracao As New zalratec.Dadosconfiguracoes

        If verificaseusuariotempermissao(79) = False Then

            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")

            Exit Sub

        End If

        If mensagem = True Then
            If MsgBox("Confirma a Gravação de configurações no servidor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim filename As String

        ' The file name is appended to App_Path() without a separator, so App_Path() has to end in
        ' one for this to name the file inside that folder.
        filename = App_Path() & "config.ini"

        ' A missing file ends the method silently, as does a False result from either server call.
        If ArquivoExiste(filename) = True Then

            ' The server check chooses insert or update. With no existing record it calls
            ' Gravarconfiguracoes, otherwise Atualizarconfiguracoes; both send the same file.
            If configuracao.Verificasearquivoconfiguracoesexiste(ConexaoClienteCNPJ, Carbon.FuncoesGerais.StrConexaoclientesuso) = False Then


                If configuracao.Gravarconfiguracoes(ConexaoClienteCNPJ, filename, Carbon.FuncoesGerais.StrConexaoclientesuso) = True Then

                    MsgBox("Configurações Gravadas Com Sucesso no Servidor!", vbInformation, nomeaplicativo)

                End If

            Else

                If configuracao.Atualizarconfiguracoes(ConexaoClienteCNPJ, filename, Carbon.FuncoesGerais.StrConexaoclientesuso) = True Then

                    MsgBox("Configurações Alteradas Com Sucesso no Servidor!", vbInformation, nomeaplicativo)

                End If

            End If

        End If


    End Sub


    ''' <summary>
    ''' Turning world time on enables the frame and combo and fetches server time using the two
    ''' characters of ComboUTC.Text that start at position 5; for an eight-character text ABCDEFGH
    ''' that is EF. It then starts the ticking timer. Turning it off resets the adjustment to 0,
    ''' which fires TxtAjuste_TextChanged and one more lookup, then stops the timer and hides the
    ''' label.
    ''' </summary>
    Private Sub chkhoramundial_CheckedChanged(sender As Object, e As EventArgs) Handles chkhoramundial.CheckedChanged
        If chkhoramundial.Checked = True Then


            Framehoraservidor.Enabled = True
            LblHoraservidor.Text = Carbon.FuncoesPrincipais.Utilitarios.RetornaHoraServidor(Mid(ComboUTC.Text, 5, 2), TxtAjuste.Text, chkproxy.Checked) 'chkproxy tem que ser checado por causa da utilização de proxy
            ComboUTC.Enabled = True
            LblHoraservidor.Visible = True
            TempoHora.Start()
        Else
            Framehoraservidor.Enabled = False
            ComboUTC.Enabled = False
            TxtAjuste.Text = 0
            TempoHora.Stop()
            LblHoraservidor.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Advances the displayed server time locally rather than querying on each tick. Each tick adds
    ''' one second, so the label tracks real time only if the timer interval is one second. Text
    ''' that is not a date, such as an empty label, is replaced with the local Now.
    ''' </summary>
    Private Sub TempoHora_Tick(sender As Object, e As EventArgs) Handles TempoHora.Tick

        If IsDate(LblHoraservidor.Text) = True Then

            LblHoraservidor.Text = CDate(LblHoraservidor.Text).AddSeconds(1)

        Else

            LblHoraservidor.Text = Now()

        End If

    End Sub
    Private Sub TxtIntervalo_TextChanged(sender As Object, e As EventArgs) Handles TxtIntervalo.TextChanged

    End Sub
    ''' <summary>
    ''' The hide-window option is only usable with automatic collection. Unchecking collection also
    ''' clears it, so the next save stores it as False.
    ''' </summary>
    Private Sub ChkModocoletaauto_CheckedChanged(sender As Object, e As EventArgs) Handles ChkModocoletaauto.CheckedChanged
        If ChkModocoletaauto.Checked = True Then
            Chkocultajanela.Enabled = True
        Else
            Chkocultajanela.Enabled = False
            Chkocultajanela.Checked = False
        End If
    End Sub

    Private Sub Chkidentificaestacao_CheckedChanged(sender As Object, e As EventArgs) Handles Chkidentificaestacao.CheckedChanged

        If Chkidentificaestacao.Checked = True Then
            Lblnomeestacao.Text = Carbon.FuncoesPrincipais.Utilitarios.RetornanomeeiplocaldoPC()(0)
        Else
            Lblnomeestacao.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Every edit of the adjustment box re-fetches server time with the current zone, adjustment
    ''' and proxy flag. It also runs during load and when the world-time option is turned off.
    ''' </summary>
    Private Sub TxtAjuste_TextChanged(sender As Object, e As EventArgs) Handles TxtAjuste.TextChanged
        LblHoraservidor.Text = Carbon.FuncoesPrincipais.Utilitarios.RetornaHoraServidor(Mid(ComboUTC.Text, 5, 2), TxtAjuste.Text, chkproxy.Checked)
    End Sub
    Private Sub ComboUTC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboUTC.SelectedIndexChanged
        LblHoraservidor.Text = Carbon.FuncoesPrincipais.Utilitarios.RetornaHoraServidor(Mid(ComboUTC.Text, 5, 2), TxtAjuste.Text, chkproxy.Checked)

    End Sub
    ''' <summary>
    ''' This handler only warns. The flag itself is read by the time lookups and saved with the
    ''' other options.
    ''' </summary>
    Private Sub chkproxy_CheckedChanged(sender As Object, e As EventArgs) Handles chkproxy.CheckedChanged

        If chkproxy.Checked = True Then

            MsgBox("Habilitar esta função poderá causar lentidão na coleta de ponto! ", vbInformation, Carbon.FuncoesGerais.nomeaplicativo)

        End If

    End Sub
    Private Sub listasetores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listasetores.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' The sector combo is filled only on the first click, when it has no items, and is reused
    ''' after that. The list is hidden and the frame of registered sectors is shown in its place.
    ''' </summary>
    Private Sub cmdadicionasetorlista_Click(sender As Object, e As EventArgs) Handles cmdadicionasetorlista.Click

        If combosetor.Items.Count = 0 Then
            Preenchecombosubcadastros(5, combosetor, False, False)
        End If

        listasetores.Visible = False

        framesetorescadastrados.Visible = True

    End Sub

    ''' <summary>
    ''' Only the first selected item is removed, even if several are selected, and the remaining
    ''' list is saved at once rather than with salvaconfiguracoes. With nothing selected, the error
    ''' provider marks the list and nothing changes.
    ''' </summary>
    Private Sub cmdremovesetorlista_Click(sender As Object, e As EventArgs) Handles cmdremovesetorlista.Click

        If listasetores.SelectedItems.Count = 0 Then

            epErro.SetError(listasetores, "Selecione um Setor na Lista")

            Exit Sub

        End If

        listasetores.SelectedItems(0).Remove()

        salvarlistasetores(listasetores)

    End Sub

End Class
