' Handles the settings form's events for permitted sectors, the clock-in sound, SMTP e-mail,
' saving and restoring settings on the server, the proximity card test, biometric reader detection
' and several option toggles. Several checkbox handlers only enable or show a frame to match the
' box. The proximity test runs across three handlers. The click stores the chosen port in
' portaproximidade and starts proximidadesegundoplano. DoWork reads three bytes from SerialPort1
' into retornoproximidade as hex text. RunWorkerCompleted converts and shows that code, then
' clears the field for the next test.
Imports System.IO.Ports
Imports System.Threading
Imports MelnoRo
Imports System.Net.Mail

Partial Public Class FrmConfiguracoes
    Inherits System.Windows.Forms.Form

#Region "SETORES"

    Private Sub cmdadicionasetor_Click(sender As Object, e As EventArgs) Handles cmdadicionasetor.Click

        ' Clears any earlier error mark so that only the current validation result is shown.
        epErro.Clear()
        If combosetor.Text.Trim = "" Then
            epErro.SetError(combosetor, "Indique o Setor Permitido!")
            Exit Sub
        End If

        Dim setor As String = combosetor.Text

        ' InStr is 1-based, so a hyphen in the first position fails the > 1 test and the text is
        ' left whole; "10 - Vendas" gives setor "10".
        Dim posicaohifen As Integer = InStr(setor, "-")
        If posicaohifen > 1 Then
            setor = Mid(setor, 1, posicaohifen - 1).Trim
        End If

        ' The list receives the full combo text, hyphen part included. It is saved at once, and
        ' the view then returns to the list just as the back button does.
        listasetores.Items.Add(combosetor.Text)
        salvarlistasetores(listasetores)
        framesetorescadastrados.Visible = False
        listasetores.Visible = True

    End Sub

    Private Sub cmdvoltasetorescadastrados_Click(sender As Object, e As EventArgs) Handles cmdvoltasetorescadastrados.Click
        framesetorescadastrados.Visible = False
        listasetores.Visible = True
    End Sub


    Private Sub cmdbuscasom_Click(sender As Object, e As EventArgs) Handles cmdbuscasom.Click

        Dim openFileDialog1 = New OpenFileDialog() With {
            .Title = "Selecione Arquivo de Som ao Marcar Ponto",
            .Filter = "Arquivos Wave (*.wav)|*.wav|Arquivos MP3 (*.mp3)|*.mp3|Arquivos MIDI (*.mdi)|*.mdi",
            .FileName = "*.wav",
            .InitialDirectory = App_Path()
        }

        openFileDialog1.ShowDialog()
        Dim arquivo As String = openFileDialog1.FileName

        If ArquivoExiste(arquivo) Then
            txtcaminhosom.Text = arquivo
            Dim resp As MsgBoxResult = MsgBox("Arquivo Selecionado com Sucesso!" & vbCr & "Deseja Executá-lo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo)
            ' Any answer other than No plays the file.
            If resp <> MsgBoxResult.No Then
                Dim audio As New AudioFile(arquivo)
                audio.Play()
                ' The OkOnly box is modal, so the audio keeps playing while it waits. Pressing OK
                ' then stops it.
                DoEvents()
                Dim resp2 As MsgBoxResult = MsgBox("Pressione OK para PARAR a execução do arquivo." & vbCr & "Arquivo: " & arquivo, MsgBoxStyle.OkOnly, nomeaplicativo)
                If resp2 = MsgBoxResult.Ok Then
                    audio.Stop()
                End If

            End If

        End If

    End Sub


    Private Sub chkemitesom_CheckedChanged(sender As Object, e As EventArgs) Handles chkemitesom.CheckedChanged
        ' The sound path frame is usable only while the sound option is checked.
        If chkemitesom.Checked Then
            framecaminhosom.Enabled = True
        Else
            framecaminhosom.Enabled = False
        End If
    End Sub

    Private Sub chkgeralistasetores_CheckedChanged(sender As Object, e As EventArgs) Handles chkgeralistasetores.CheckedChanged

        If chkgeralistasetores.Checked Then
            ' The stored sectors are loaded into the list before the frame is enabled, so the user
            ' sees the current entries.
            abrelistasetores(listasetores)
            framesetores.Enabled = True
        Else
            framesetores.Enabled = False
        End If
    End Sub

    Private Sub listasetores_Click(sender As Object, e As EventArgs) Handles listasetores.Click
        ' Remove is enabled only while an item is selected.
        If listasetores.SelectedItems.Count > 0 Then
            cmdremovesetorlista.Enabled = True
        Else
            cmdremovesetorlista.Enabled = False
        End If
    End Sub

#End Region

#Region "EMAIL"

    Private Sub cmdpreencheautomatico_Click(sender As Object, e As EventArgs) Handles cmdpreencheautomatico.Click

        ' Strips punctuation so that only the digits of the CNPJ are left for the mailbox name.
        Dim cnpj As String = ConexaoClienteCNPJ
        cnpj = cnpj.Replace(".", "")
        cnpj = cnpj.Replace("/", "")
        cnpj = cnpj.Replace("\", "")
        cnpj = cnpj.Replace("-", "")
        cnpj = cnpj.Replace(",", "")

        ' Only the first character is dropped. A 15-character value such as "012345678000190"
        ' becomes "12345678000190".
        If cnpj.Length > 14 Then
            cnpj = Mid(cnpj, 2, cnpj.Length - 1)
        End If

        txtservidorsmtp.Text = "smtp.exemplo.example"
        txtusuariosmtp.Text = cnpj & "@exemplo.example"
        txtsenhasmtp.Text = "<SENHA_SMTP>"
        txtportasmtp.Text = "587"
        chkenviacopia.Checked = False
        chkenviacopia.Enabled = False
        ' Makes Enter trigger the save button once the fields are filled.
        AcceptButton = cmdsalvaconfig
    End Sub

    Private Sub chkutilizaremetentesmtp_CheckedChanged(sender As Object, e As EventArgs) Handles chkutilizaremetentesmtp.CheckedChanged
        If chkutilizaremetentesmtp.Checked Then
            txtemailremetente.Enabled = True

            ' The sender address is copied from the SMTP user only when it is empty, so a typed
            ' address is kept.
            If txtemailremetente.Text = "" Then

                txtemailremetente.Text = txtusuariosmtp.Text

            End If
        Else
            txtemailremetente.Enabled = False
        End If
    End Sub

#End Region

#Region "SERVIDOR"

    Private Sub Cmdgravaconfiguracoesservidor_Click(sender As Object, e As EventArgs) Handles Cmdgravaconfiguracoesservidor.Click
        ' The local save runs before the server write.
        salvaconfiguracoes(False)
        GravarConfiguracoesnoservidor(True)
    End Sub

    Private Sub cmdresturaconfiguracoes_Click(sender As Object, e As EventArgs) Handles cmdresturaconfiguracoes.Click
        ' The form is closed and reopened through the main form only when the restore reports
        ' success.
        If restaurarconfiguracoesservidor(True) Then
            Me.Close()
            FrmTelaPrincipal.chamatelaconfiguracoes(1)
        End If
    End Sub

#End Region

#Region "PROXIMIDADE"

    Private Sub CHKCartaoproximidade_CheckedChanged(sender As Object, e As EventArgs) Handles CHKCartaoproximidade.CheckedChanged
        If CHKCartaoproximidade.Checked Then
            frameprox.Enabled = True
        Else
            frameprox.Enabled = False
        End If
    End Sub

    Private Sub cmdtestaproximidade_Click(sender As Object, e As EventArgs) Handles cmdtestaproximidade.Click
        If proximidadesegundoplano.IsBusy Then
            Exit Sub
        End If
        ' portaproximidade is shared with the worker thread, so it must be set before
        ' RunWorkerAsync.
        portaproximidade = comboporta3.Text

        ' Green marks a test in progress. RunWorkerCompleted sets it back to white.
        cmdtestaproximidade.BackColor = Color.Green
        FrmTelaPrincipal.StatusServidor.Text = "Aproxime o Cartão ao Sensor..."

        ' Only one test can run at a time; a click while the worker is still busy does nothing.
        proximidadesegundoplano.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs on a background thread, so every status update goes through Me.Invoke.
    ''' </summary>
    Private Sub proximidadesegundoplano_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles proximidadesegundoplano.DoWork

        Try
            Do
                Dim contabytes As Integer

                With SerialPort1

                    ' A port left open by an earlier run is closed first, because changing its
                    ' settings and reopening it needs a closed port.
                    If .IsOpen = True Then
                        .Close()
                    End If

                    ' Port settings are 9600 baud, 8 data bits, no parity and one stop bit.
                    .PortName = portaproximidade
                    .BaudRate = "9600"
                    .Parity = Parity.None
                    .DataBits = "8"
                    .StopBits = StopBits.One

                    SerialPort1.Open()

                    ' ReadByte blocks until a byte arrives or the port's read timeout elapses.
                    ' Each byte becomes two hex digits, with 10 giving "0A", so three bytes always
                    ' append six digits.
                    For contabytes = 0 To 2
                        Dim hexa As String = Hex(CByte(.ReadByte)).PadLeft(2, "0"c)
                        retornoproximidade += hexa
                    Next

                    ' Drops any further bytes the reader sent after the first three.
                    SerialPort1.DiscardInBuffer()

                    .Close()

                End With

                ' When the For loop completes, contabytes equals 3, so a full read leaves the loop
                ' here.
                If contabytes = 3 Then
                    Dim textoleitura As String = "Leitura por Proximidade Realizada com Sucesso! (" & retornoproximidade & ")"
                    Me.Invoke(New MethodInvoker(Sub() FrmTelaPrincipal.StatusServidor.Text = textoleitura))
                    Exit Do
                End If

                Thread.Sleep(500)

            Loop

        Catch ex As Exception
            Dim descricaoerro As String = Err.Description
            Me.Invoke(New MethodInvoker(Sub() FrmTelaPrincipal.StatusServidor.Text = "Não Foi Possível Abrir a Porta de Comunicação! Porta Configurada: " & comboporta3.Text))
        End Try
    End Sub

    Public Sub carregaportasdiponiveis(ByVal comboporta As ComboBox)
        ' The combo is cleared first, so reloading does not duplicate port names.
        comboporta.Items.Clear()
        For Each portas As String In SerialPort.GetPortNames
            comboporta.Items.Add(portas)
        Next
    End Sub

    ''' <summary>
    ''' Raised on the UI thread after DoWork ends, so controls are updated directly here.
    ''' </summary>
    Private Sub proximidadesegundoplano_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles proximidadesegundoplano.RunWorkerCompleted

        ' An empty value means no bytes were read, which is reported as a port failure.
        If retornoproximidade <> "" Then

            ' The hex text is parsed as one number. Bytes 01 2A FF give "012AFF", which is 65536 +
            ' 10752 + 255 = 76543.
            retornoproximidade = CInt("&H" & retornoproximidade)
            FrmTelaPrincipal.StatusServidor.Text = "Cartão de Proximidade Identificado com Sucesso! " & " Código: " & retornoproximidade
            MsgBox("Cartão de Proximidade Identificado com Sucesso!" & vbCr & "Código: " & retornoproximidade, MsgBoxStyle.Information, nomeaplicativo)

        Else
            FrmTelaPrincipal.StatusServidor.Text = "Não Foi Possível Abrir a Porta de Comunicação! Porta Configurada: " & comboporta3.Text
        End If

        cmdtestaproximidade.BackColor = Color.White
        ' DoWork appends with +=, so the field must be emptied before the next test.
        retornoproximidade = ""

    End Sub

#End Region

#Region "NITGEN"
    Private Sub cmddetectaleito_Click(sender As Object, e As EventArgs) Handles cmddetectaleito.Click
        DetectarLeitorBiometrico(lblleitordescrito, PicLeitorDetectado)
    End Sub
#End Region


#Region "LEITOR CARTÃO BARRAS"


    Private Sub ChkDigitacaoeBarras_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDigitacaoeBarras.CheckedChanged
        If ChkDigitacaoeBarras.Checked Then
            Chkocultacaracter.Enabled = True
        Else
            Chkocultacaracter.Enabled = False
        End If

    End Sub

#End Region

    Private Sub FrmConfiguracoes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F2 runs the same detection as the button. The form sees keys pressed over child controls
        ' only when KeyPreview is on.
        Select Case e.KeyValue
            Case Keys.F2
                DetectarLeitorBiometrico(lblleitordescrito, PicLeitorDetectado)

        End Select
    End Sub

    Private Sub Cmdbuscarpasta_Click(sender As Object, e As EventArgs) Handles Cmdbuscarpasta.Click
        txtcaminhopadrao.Text = Selecionapastapadraodadoslocais()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub ChkSincroniza_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSincroniza.CheckedChanged
        If ChkSincroniza.Checked Then
            TxthorarioSincroniza.Enabled = True
        Else
            TxthorarioSincroniza.Enabled = False
        End If
    End Sub

    Private Sub optanalisasintetico3_CheckedChanged(sender As Object, e As EventArgs) Handles optanalisasintetico0.CheckedChanged

    End Sub

    Private Sub optanalisasintetico1_CheckedChanged(sender As Object, e As EventArgs) Handles optanalisasintetico1.CheckedChanged
        ' The special synthetic frame is visible only while option 1 is selected.
        framesinteticoespecial.Visible = optanalisasintetico1.Checked
    End Sub

    Private Sub Cmdabrepastasistema_Click(sender As Object, e As EventArgs) Handles Cmdabrepastasistema.Click
        ' Opens the application folder in the shell. The default path is filled with it only when
        ' empty.
        System.Diagnostics.Process.Start(App_Path())
        If txtcaminhopadrao.Text = "" Then
            txtcaminhopadrao.Text = App_Path()
        End If
    End Sub


    Private Sub txtpercentualhe2_TextChanged(sender As Object, e As EventArgs) Handles txtpercentualhe2.TextChanged

    End Sub

    Private Sub Chkmsgatrasado_CheckedChanged(sender As Object, e As EventArgs) Handles Chkmsgatrasado.CheckedChanged
        If Chkmsgatrasado.Checked Then
            FrameTolerancia.Enabled = True
        Else
            FrameTolerancia.Enabled = False
        End If
    End Sub

    Private Sub chkfaltabanco_CheckedChanged(sender As Object, e As EventArgs) Handles chkfaltabanco.CheckedChanged

    End Sub

    Private Sub PicVersenha_Click(sender As Object, e As EventArgs) Handles PicVersenha.Click
        ' Setting PasswordChar to Nothing gives the null character, which shows the password in
        ' plain text. Clicking again masks it with "*".
        If txtsenhasmtp.PasswordChar = "*" Then
            txtsenhasmtp.PasswordChar = Nothing
        Else
            txtsenhasmtp.PasswordChar = "*"
        End If
    End Sub

End Class
