''' <summary>
''' Manages a list of alert times, an on/off switch for alerts, and the settings of a relay device
''' on a serial port plus an alert sound file. The public entry point
''' janelacontroladordedispositivos fills the port list, reads the saved device settings and loads
''' the times from alertas.dat in the application folder. Every add or remove in the list rewrites
''' that file at once. The enable switch stores option "555" and starts or stops the main form's
''' alert controller. The device test opens the port and triggers an output; temporizadordispositivo
''' later stops that output and closes the port.
''' </summary>
Public Class AlertadePonto

    Private Sub cmdopcoesalertas_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Swaps the list view for the insertion panel; cmdinserenovohorario and cmdvoltanovohorario
    ''' restore the same four visibility flags in reverse.
    ''' </summary>
    Private Sub cmdinserehorario_Click(sender As Object, e As EventArgs) Handles cmdinserehorario.Click
        txtnovoalerta.Text = ""
        listahorarios.Visible = False
        frameinserehorario.Visible = True
        framecomandos.Visible = False
        framehorariosalerta.Visible = False
        txtnovoalerta.Focus()
    End Sub

    ''' <summary>
    ''' Matches on the displayed time in SubItems(1), not on the colon-free item Text. The
    ''' comparison is exact after trimming, so "8:00" and "08:00" count as different times.
    ''' </summary>
    Private Function Verificasehoraexistenalista(novahora As String) As Boolean
        Dim contitens As Integer
        For contitens = 0 To listahorarios.Items.Count - 1
            If listahorarios.Items(contitens).SubItems(1).Text.Trim = novahora.Trim Then
                Verificasehoraexistenalista = True
                Exit Function
            End If
        Next


        Verificasehoraexistenalista = False
    End Function

    ''' <summary>
    ''' Click and GotFocus share the same check, so the remove button is enabled only while a row is
    ''' selected.
    ''' </summary>
    Private Sub listahorarios_Click(sender As Object, e As EventArgs) Handles listahorarios.Click
        If Not listahorarios.SelectedItems.Count > 0 Then
            cmdremovehorario.Enabled = False
            Exit Sub
        End If
        cmdremovehorario.Enabled = True
    End Sub

    Private Sub listahorarios_GotFocus(sender As Object, e As EventArgs) Handles listahorarios.GotFocus
        If Not listahorarios.SelectedItems.Count > 0 Then
            cmdremovehorario.Enabled = False
            Exit Sub
        End If
        cmdremovehorario.Enabled = True
    End Sub

    ''' <summary>
    ''' Re-checks the selection because the button may still be enabled after the selection was
    ''' cleared.
    ''' </summary>
    Private Sub cmdremovehorario_Click(sender As Object, e As EventArgs) Handles cmdremovehorario.Click
        Dim opcao As Integer
        If Not listahorarios.SelectedItems.Count > 0 Then
            Exit Sub
        End If
        opcao = MsgBox("Deseja remover o seguinte horário:" & Chr(13) & listahorarios.SelectedItems(0).SubItems(1).Text, vbYesNo + vbQuestion, nomeaplicativo)
        If (opcao = vbNo) Then
            Exit Sub
        End If
        ' The whole file is rewritten from the remaining rows, so removal is saved immediately.
        listahorarios.SelectedItems(0).Remove()
        gravararquivohorarios(True)
    End Sub

    ''' <summary>
    ''' Lets the user pick a sound file, stores its path in txtcaminhosom, and can play it as a
    ''' preview. The path is saved only when the device settings are saved.
    ''' </summary>
    Private Sub cmdbuscasom_Click(sender As Object, e As EventArgs) Handles cmdbuscasom.Click
        Dim dialogosom As New OpenFileDialog
        Dim opcao As Integer
        Dim arquivosom As AudioFile
        Dim tempcaminho As String
        dialogosom.Title = "Selecione Arquivo de Som"
        dialogosom.Filter = "Arquivos MP3 (*.mp3)|*.mp3|Arquivos Wave (*.wav)|*.wav|Arquivos MIDI (*.mdi)|*.mdi"
        dialogosom.InitialDirectory = "C:\CarbonServices\"
        dialogosom.FileName = "*.mp3"
        dialogosom.ShowDialog()
        tempcaminho = dialogosom.FileName
        ' On cancel, FileName keeps the "*.mp3" pattern set above; the existence check decides
        ' whether anything is stored.
        If Not ArquivoExiste(tempcaminho) Then
            Exit Sub
        End If
        txtcaminhosom.Text = tempcaminho
        opcao = MsgBox("Arquivo Selecionado com Sucesso!" & Chr(13) & "Deseja Executá-lo?", vbYesNo + vbQuestion, nomeaplicativo)
        If (opcao = vbNo) Then
            Exit Sub
        End If
        ' Playback continues while the modal box below is open; pressing OK stops it. DoEvents
        ' lets the form repaint before the box blocks.
        arquivosom = New AudioFile(tempcaminho)
        arquivosom.Play()
        DoEvents()
        opcao = MsgBox("Pressione OK para PARAR a execução do arquivo." & Chr(13) & "Arquivo: " & tempcaminho, vbOKOnly, nomeaplicativo)
        If opcao = vbOK Then
            arquivosom.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Writes one line per row, containing only the displayed time (SubItems(1)). The colon-free
    ''' key is rebuilt when the file is loaded.
    ''' </summary>
    Private Sub gravararquivohorarios(mensagem As Boolean)
        Dim contitens As Integer
        Dim tempreg As String
        Dim caminhohorarios As String
        caminhohorarios = App_Path() & "alertas.dat"

        ' The StreamWriter constructor with a path replaces any existing file, so the file always
        ' mirrors the current list exactly.
        Dim Stream1 As New System.IO.StreamWriter(caminhohorarios)
        For contitens = 0 To listahorarios.Items.Count - 1
            tempreg = listahorarios.Items(contitens).SubItems(1).Text

            Stream1.WriteLine(tempreg)
        Next
        Stream1.Close()
        If mensagem = True Then
            MsgBox("Lista de Horários de Alerta atualizada com Sucesso!", vbInformation, nomeaplicativo)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the list from alertas.dat. Each row gets Text with colons removed (e.g. "08:30"
    ''' becomes "0830") and the original line as SubItems(1), the same shape cmdinserenovohorario
    ''' produces.
    ''' </summary>
    Private Sub carregahorariosalerta()
        Dim caminhohorarios As String
        Dim lista1 As New System.Text.RegularExpressions.Regex("\r\n")
        Dim streaml As System.IO.StreamReader
        Dim registrolido As String
        Dim as1 As ListViewItem
        Dim temphora As String
        Dim culture As New System.Globalization.CultureInfo("pt-BR")
        caminhohorarios = App_Path() & "alertas.dat"
        listahorarios.Items.Clear()
        If Not ArquivoExiste(caminhohorarios) Then
            gravararquivohorarios(False)
            Exit Sub
        End If
        DoEvents()
        ' Reads with the ANSI code page of the pt-BR culture.
        streaml = New System.IO.StreamReader(caminhohorarios, System.Text.Encoding.GetEncoding(culture.TextInfo.ANSICodePage))
        ' Seeded with "0" so the loop is entered. In VB, a string equals Nothing when it is
        ' Nothing or "", so reading stops at end of file and also at the first blank line.
        registrolido = "0"
        While registrolido <> Nothing
            registrolido = streaml.ReadLine
            If registrolido = Nothing Then
                Exit While
            End If
            as1 = New ListViewItem
            temphora = registrolido.Replace(":", "")
            as1.Text = temphora
            as1.SubItems.Add(registrolido)
            listahorarios.Items.Add(as1)
        End While
        streaml.Close()
    End Sub
    Private Sub chkhabilitar_Click(sender As Object, e As EventArgs) Handles chkhabilitar.Click
        habilitaoudesabilitasom(False)
    End Sub

    ''' <summary>
    ''' Passing True always enables. Passing False toggles, with the current button text deciding
    ''' the new state. Enabling saves option "555" as True, shows the main form's StatusAlerta and
    ''' calls iniciacontroladordealertas. Disabling saves False, hides the indicator and stops
    ''' tempoalerta.
    ''' </summary>
    Private Sub habilitaoudesabilitasom(habilitar As Boolean)
        If habilitar = True Or chkhabilitar.Text = "CLIQUE PARA ATIVAR" Then
            chkhabilitar.Image = pichabilitado.Image
            chkhabilitar.Text = "DESATIVAR"
            Configuracoes.Gravar_opcao_padrao("555", True, App_Path)
            FrmTelaPrincipal.StatusAlerta.Visible = True
            FrmTelaPrincipal.iniciacontroladordealertas()
        Else
            chkhabilitar.Image = picdesabilitado.Image
            chkhabilitar.Text = "CLIQUE PARA ATIVAR"
            Configuracoes.Gravar_opcao_padrao("555", False, App_Path)
            FrmTelaPrincipal.StatusAlerta.Visible = False
            FrmTelaPrincipal.tempoalerta.Stop()
        End If
    End Sub


    Private Sub cmdsalvaconfiguracoesdispositivo_Click(sender As Object, e As EventArgs) Handles cmdsalvaconfiguracoesdispositivo.Click
        salvaopcoescontroladordispositivos(True)
    End Sub

    ''' <summary>
    ''' The arrays only stage values; indexes 1 to 4 are used and the rest are ignored. Each key
    ''' string is reused across the boolean, integer and text calls, which are separate functions.
    ''' </summary>
    Private Sub salvaopcoescontroladordispositivos(mensagem As Boolean)
        Dim opcoesbooleanas(50) As Boolean
        Dim opcoesintegers(50) As Integer
        Dim opcoestextuais(50) As String
        Dim tempsaida As Integer
        Dim tempexecutaalerta As Integer

        tempsaida = 0

        ' Output is saved as 0 when neither option is checked. On reload, 0 leaves both options as
        ' they are.
        If optsaida01.Checked Then tempsaida = 1
        If optsaida02.Checked Then tempsaida = 2

        tempexecutaalerta = 0
        Dim arquivoconfiguracao As String
        arquivoconfiguracao = App_Path() & "config.ini"

        opcoesbooleanas(1) = chkhabilitadispositivo.Checked
        opcoesbooleanas(2) = chkopcaobiometrica.Checked
        opcoesbooleanas(3) = chkopcaosom.Checked
        opcoesbooleanas(4) = Chkopcaofinalizacoleta.Checked

        Configuracoes.Gravar_opcao_padrao("45601", opcoesbooleanas(1), App_Path)
        Configuracoes.Gravar_opcao_padrao("45602", opcoesbooleanas(2), App_Path)
        Configuracoes.Gravar_opcao_padrao("45603", opcoesbooleanas(3), App_Path)
        Configuracoes.Gravar_opcao_padrao("45604", opcoesbooleanas(4), App_Path)

        opcoesintegers(1) = tempsaida
        opcoesintegers(2) = TXTtempodispositivo.Value

        Configuracoes.Gravar_opcaoint_padrao("45601", opcoesintegers(1), App_Path)
        Configuracoes.Gravar_opcaoint_padrao("45602", opcoesintegers(2), App_Path)

        opcoestextuais(1) = comboporta.Text
        opcoestextuais(2) = txtcaminhosom.Text
        Configuracoes.Gravar_opcaotexto_padrao("45601", opcoestextuais(1), App_Path)
        Configuracoes.Gravar_opcaotexto_padrao("45602", opcoestextuais(2), App_Path)

        If mensagem = True Then
            MsgBox("Opções do Controlador de Alertas Gravadas com Sucesso!", vbInformation, nomeaplicativo)
        End If

    End Sub

    ''' <summary>
    ''' Validates the typed time by appending seconds, e.g. "08:30" becomes "08:30:00" for IsDate.
    ''' The row itself stores the text without seconds.
    ''' </summary>
    Private Sub cmdinserenovohorario_Click(sender As Object, e As EventArgs) Handles cmdinserenovohorario.Click
        Dim tempinsere As String
        Dim as1 As ListViewItem
        tempinsere = txtnovoalerta.Text & ":00"
        If Not IsDate(tempinsere) Then
            MsgBox("Horário Inválido", vbInformation, nomeaplicativo)
            txtnovoalerta.Focus()
            Exit Sub
        End If
        ' A duplicate keeps the insertion panel open with focus on the textbox; only a successful
        ' add saves the file and returns to the list.
        If Verificasehoraexistenalista(txtnovoalerta.Text) = False Then
            as1 = New ListViewItem
            tempinsere = txtnovoalerta.Text.Replace(":", "")
            as1.Text = tempinsere
            as1.SubItems.Add(txtnovoalerta.Text)
            listahorarios.Items.Add(as1)
        Else
            MsgBox("Este Horário Já Existe na Lista!", vbInformation, nomeaplicativo)
            txtnovoalerta.Focus()
            Exit Sub
        End If
        gravararquivohorarios(True)
        listahorarios.Visible = True
        frameinserehorario.Visible = False
        framecomandos.Visible = True
        framehorariosalerta.Visible = True

    End Sub

    Private Sub cmdvoltanovohorario_Click(sender As Object, e As EventArgs) Handles cmdvoltanovohorario.Click
        framehorariosalerta.Visible = True
        listahorarios.Visible = True
        frameinserehorario.Visible = False
        framecomandos.Visible = True
    End Sub

    Private Sub listahorarios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listahorarios.SelectedIndexChanged


    End Sub

    Private Sub framecontrolador_Paint(sender As Object, e As PaintEventArgs) Handles framecontrolador.Paint

    End Sub
    ''' <summary>
    ''' Loads the values written by salvaopcoescontroladordispositivos, using the same key strings.
    ''' </summary>
    Public Sub lerarquivoconfiguracoesgeraiscontrolador()
        Dim tempsaida As String
        Dim temptempo As Short

        chkhabilitadispositivo.Checked = Configuracoes.Retorna_opcao_padrao("45601", App_Path)
        chkopcaobiometrica.Checked = Configuracoes.Retorna_opcao_padrao("45602", App_Path)
        chkopcaosom.Checked = Configuracoes.Retorna_opcao_padrao("45603", App_Path)
        Chkopcaofinalizacoleta.Checked = Configuracoes.Retorna_opcao_padrao("45604", App_Path)

        ' Compared below as the strings "1" and "2"; any other stored value leaves the output
        ' options unchanged.
        tempsaida = Configuracoes.Retorna_opcaoint_padrao("45601", App_Path)
        temptempo = Configuracoes.Retorna_opcaoint_padrao("45602", App_Path)
        ' Clamps the pulse time to 1 through 60 before it reaches the numeric control; e.g. 0
        ' becomes 1 and 75 becomes 60.
        If temptempo <= 0 Then temptempo = 1
        If temptempo >= 60 Then temptempo = 60
        TXTtempodispositivo.Value = temptempo

        comboporta.Text = Configuracoes.Retorna_opcaotexto_padrao("45601", App_Path)
        txtcaminhosom.Text = Configuracoes.Retorna_opcaotexto_padrao("45602", App_Path)
        If tempsaida = "1" Then
            optsaida01.Checked = True
        ElseIf tempsaida = "2" Then
            optsaida02.Checked = True
        End If
    End Sub
    Private Sub AlertadePonto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The port list is filled before the saved port text is applied, then the alert times are
    ''' loaded. With ativacontrolador True the form loads everything but stays hidden.
    ''' </summary>
    Public Sub janelacontroladordedispositivos(ativacontrolador As Boolean)
        funcoesusbonerelay.carregaportasdiponiveis(comboporta)
        lerarquivoconfiguracoesgeraiscontrolador()
        carregahorariosalerta()
        framecontrolador.Visible = True
        Text = "Controlador de Alerta de Ponto"
        If ativacontrolador = True Then
            Hide()
        End If
        ' Only the enabled look is applied here. When option "555" is False, the button keeps its
        ' designer state, which habilitaoudesabilitasom reads when toggling.
        If Configuracoes.Retorna_opcao_padrao("555", App_Path) Then
            chkhabilitar.Image = pichabilitado.Image
            chkhabilitar.Text = "DESATIVAR"
        End If


    End Sub

    Private Sub cmdvoltaframeopcoes_Click(sender As Object, e As EventArgs) Handles cmdvoltaframeopcoes.Click
        Close()
    End Sub

    Private Sub cmdsaijanela_Click(sender As Object, e As EventArgs) Handles cmdsaijanela.Click
        Close()
    End Sub

    ''' <summary>
    ''' Output defaults to 1 unless option 2 is checked. If the port cannot be opened nothing is
    ''' triggered; otherwise temporizadordispositivo is passed along to end the pulse.
    ''' </summary>
    Private Sub cmdacionadispositivo_Click(sender As Object, e As EventArgs) Handles cmdacionadispositivo.Click
        Dim porta As String
        Dim tempo As Integer
        Dim saida As Integer
        saida = 1
        If optsaida02.Checked Then saida = 2
        porta = comboporta.Text
        tempo = TXTtempodispositivo.Value
        If Not funcoesusbonerelay.abrirportadispositivo(SerialPort1, porta, True) Then
            Exit Sub
        End If
        funcoesusbonerelay.acionardispositivo(SerialPort1, tempo, saida, temporizadordispositivo)
    End Sub

    Private Sub TXTtempodispositivo_ValueChanged(sender As Object, e As EventArgs) Handles TXTtempodispositivo.ValueChanged

    End Sub

    ''' <summary>
    ''' Reads the output option again at tick time, so changing it during a pulse changes which
    ''' output is stopped. The port is closed and the timer stopped so the tick fires once per
    ''' pulse.
    ''' </summary>
    Private Sub temporizadordispositivo_Tick(sender As Object, e As EventArgs) Handles temporizadordispositivo.Tick

        Dim saida As Integer
        saida = 1
        If optsaida02.Checked Then saida = 2

        funcoesusbonerelay.parardispositivo(SerialPort1, saida)
        funcoesusbonerelay.fecharportadispositivo(SerialPort1)
        temporizadordispositivo.Stop()
    End Sub
End Class
