' Lets the user take a photo from a webcam or choose an image file, saves it as a JPEG under
' App_Path's "Fotos" folder and records it through Gravarfotos, keyed by the type in lbltipo and
' the code in lblcodigo. On the webcam path, choosing the webcam option fills the device list, and
' selecting an entry starts VideoSourcePlayer1. The capture button copies the current frame into
' picfoto, saves it and stops the player. On the file path, the image is loaded into picfoto and
' the confirm button saves it. The flags arquivosalvo and webinicializada are shared by the
' handlers and are checked when the window is closed.
Imports AForge
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.IO
Imports Carbon.FuncoesGerais

Public Class FrmJanelaCapturaFoto
    Private VideoCaptureSource As VideoCaptureDevice               ' Variável que define o video capture selecionado
    ''' <summary>
    ''' Devices are listed once, when the form is built, and the list is not refreshed afterwards.
    ''' </summary>
    Private VideoDevices As FilterInfoCollection = New FilterInfoCollection(FilterCategory.VideoInputDevice) ' Cria uma colecão com todos os devices de video
    ''' <summary>
    ''' Becomes True once the webcam option is used, so that closing the window knows the player
    ''' must be stopped.
    ''' </summary>
    Private webinicializada As Boolean = False  ' Variável de controle do programa
    ''' <summary>
    ''' Starts True so that closing without any photo asks nothing; it is cleared when an image is
    ''' captured or loaded, and set again only when Gravarfotos succeeds.
    ''' </summary>
    Private arquivosalvo As Boolean = True      ' Variável controle do programa
    Dim classebuscafotos As New zalratec.DadosFotos

    Private Sub FrmJanelaCapturaFoto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking, because it does not test OptviaWebcam.Checked.
    ''' </summary>
    Private Sub OptviaWebcam_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptviaWebcam.CheckedChanged
        FrameCaptura.Visible = True
        Dim VideoCaptureDevice As FilterInfo   ' Variável que define o video capture selecionado

        ' Inicializa todas as webcans (devices) e seus nomes.
        cboVideoSource.Items.Clear()
        ' With no devices, a placeholder entry is added so that the combo still has an item at
        ' index 0; the selection handler recognises that entry and opens nothing.
        If VideoDevices.Count = 0 Then
            cboVideoSource.Items.Add("Dipositivo de Imagem não Conectado!")
        Else
            For Each VideoCaptureDevice In VideoDevices
                cboVideoSource.Items.Add(VideoCaptureDevice.Name)
            Next
        End If

        webinicializada = True          ' Variável de controle do programa
        ' After Clear the index is -1, so setting it to 0 raises SelectedIndexChanged, which
        ' starts the first camera.
        cboVideoSource.SelectedIndex = 0    ' Escolhe o primeiro video capture encontrado (posição 0)
        Frameopcoes.Visible = False
        picfoto.Visible = False
        cboVideoSource.Visible = True
        cmdcapturar.Visible = True
        cmdcapturar.Enabled = True
    End Sub

    ''' <summary>
    ''' The combo index is used directly as the index into VideoDevices, which holds because the
    ''' items were added in the same order.
    ''' </summary>
    Private Sub cboVideoSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVideoSource.SelectedIndexChanged
        ' Rotina de evento de troca de webcan
        If cboVideoSource.SelectedItem Is "Dipositivo de Imagem não Conectado!" Then
        Else


            ' So continua se encontrar outra webcam
            If VideoSourcePlayer1.IsRunning Then
                ' The running device is stopped and waited for before the source is swapped, so
                ' that two cameras are never attached at once.
                VideoSourcePlayer1.SignalToStop()
                VideoSourcePlayer1.WaitForStop()
            End If

            ' Inicializa o capturador apontando para a camera selecionada
            VideoCaptureSource = New VideoCaptureDevice(VideoDevices.Item(cboVideoSource.SelectedIndex).MonikerString)
            VideoSourcePlayer1.VideoSource = VideoCaptureSource
            VideoSourcePlayer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' Closes when the photo is already saved, or when the user answers anything other than No.
    ''' </summary>
    Private Sub cmdsair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsair.Click
        ' Rotina de evento de saida.
        If (arquivosalvo OrElse MsgBox("A Foto Atual ainda NÃO foi salva!" + vbCr + "Deseja realmente abandonar esta janela?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) <> MsgBoxResult.No) Then
            ' Antes de fechar a janela, para a webcam
            If webinicializada Then
                ' The player is stopped only when the webcam path was used.
                VideoSourcePlayer1.SignalToStop()
                VideoSourcePlayer1.WaitForStop()
                VideoDevices = Nothing
                VideoCaptureSource = Nothing
            End If
            Me.Close()  ' Fecha janela.
        End If
    End Sub

    Private Sub cmdcapturar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcapturar.Click
        Dim img As Image = Nothing
        Dim bmp As Bitmap = Nothing
        Dim erro As String


        Try
            'Verifica a existência de vídeo
            If VideoSourcePlayer1.IsRunning Then
                ' Captura a imagem
                Dim quadro As Bitmap = VideoSourcePlayer1.GetCurrentVideoFrame
                ' Cloning the frame and then building a new Bitmap gives picfoto its own image,
                ' and each intermediate image is disposed once it has been copied.
                img = CType(quadro.Clone(), Image)
                quadro.Dispose()
                bmp = New Bitmap(img) ' Cria uma nova imagem passando a anterior (imagem real, no formato Bitmap para pode ser tratada)
                img.Dispose()
                picfoto.Image = bmp
                ' Marked unsaved before salvafoto runs, so it stays False if recording fails.
                arquivosalvo = False
                picfoto.Visible = True

                ' Salva-a 
                salvafoto()

                ' Para de fornecer imagem, pois já capturou a foto completa 1 na memória
                VideoSourcePlayer1.SignalToStop()
                VideoSourcePlayer1.WaitForStop()

                DoEvents()

                VideoSourcePlayer1.Visible = False
                cboVideoSource.Visible = False
                picfoto.Visible = True
                cmdcapturar.Visible = False
            End If

        Catch ex As Exception
            ' Err.Description holds the message of the exception just caught.
            erro = Err.Description
            MsgBox(erro, MsgBoxStyle.Exclamation, nomeaplicativo)

        End Try
    End Sub

    ''' <summary>
    ''' Writes picfoto to disk and records it. For example, lbltipo "2" and lblcodigo "15" give
    ''' App_Path &amp; "Fotos\B215.jpg".
    ''' </summary>
    Private Sub salvafoto()
        Dim arquivo As String
        Dim i As Integer
        Dim letra As String
        Dim retorno As Boolean
        Dim tipo As String
        Dim retornonome As Boolean
        Dim pictureBox As Bitmap

        tipo = lbltipo.Text.Trim


        ' A failure to create the folder is only shown in the status bar, and execution continues.
        Try
            If System.IO.Directory.Exists(FuncoesGerais.App_Path & "Fotos") = False Then
                System.IO.Directory.CreateDirectory(FuncoesGerais.App_Path & "Fotos")
            End If
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Criar Caminho de Foto"
        End Try

        Select Case tipo
            Case 1
                letra = "A"
            Case 2
                letra = "B"
            Case 3
                letra = "C"
            Case 4
                letra = "D"
            Case 5
                letra = "E"
            Case 6
                letra = "F"
            Case 7
                letra = "G"
            Case 8
                letra = "H"
            Case 9
                letra = "I"
            ' Type values outside 1 to 9 use the letter X; for example, "10" gives "X10" followed
            ' by the code.
            Case Else
                letra = "X"
        End Select
        arquivo = FuncoesGerais.App_Path & "Fotos\" & letra & tipo & lblcodigo.Text & ".jpg"
        ' Without an image, nothing is written or recorded.
        If IsNothing(picfoto.Image) = True Then
            FrmTelaPrincipal.StatusServidor.Text = "Imagem Inexistente"
            Return
        End If

        ' The image is copied into a new Bitmap, and that copy is what gets saved.
        pictureBox = New Bitmap(picfoto.Image)
        pictureBox.Save(arquivo, System.Drawing.Imaging.ImageFormat.Jpeg)
        pictureBox.Dispose()

        ' Gravarfotos receives the untrimmed lbltipo text, while the file name uses the trimmed
        ' value.
        retorno = classebuscafotos.Gravarfotos(lbltipo.Text, lblcodigo.Text, arquivo, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        If retorno = True Then
            arquivosalvo = True
            ' For type 2, an open FrmCadFuncionarios showing the same code gets the new picture,
            ' and this window closes without setting the success status. Otherwise
            ' JanelaCarregadadosFuncionario is called with the code.
            If lbltipo.Text = CStr(2) Then
                For Each filho As Form In FrmTelaPrincipal.MdiChildren
                    Dim itens As FrmCadFuncionarios = TryCast(filho, FrmCadFuncionarios)
                    If itens IsNot Nothing AndAlso itens.lblcodigo.Text = lblcodigo.Text Then
                        itens.picfoto.Image = picfoto.Image
                        Me.Close()
                        Exit Sub
                    End If
                Next
                retornonome = FrmTelaPrincipal.JanelaCarregadadosFuncionario(lblcodigo.Text)
            End If
            FrmTelaPrincipal.StatusServidor.Text = "Foto Gravada com Sucesso!"
        End If

    End Sub

    ''' <summary>
    ''' Save leaves the stream positioned at its end, so the caller must reset Position before
    ''' reading; the caller owns the stream.
    ''' </summary>
    Public Function ImageToStream(ByVal image As Image, ByVal format As System.Drawing.Imaging.ImageFormat) As System.IO.Stream
        Dim stream As New System.IO.MemoryStream
        image.Save(stream, format)
        Return stream
    End Function

   
    Private Sub cmdconfirmabusca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdconfirmabusca.Click
        ' Confirma a foto
        salvafoto()
    End Sub

    ''' <summary>
    ''' Switches the visible panels between the file path and the webcam path.
    ''' </summary>
    Private Sub Optviaarquivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optviaarquivo.CheckedChanged
        If Optviaarquivo.Checked = True Then
            Framecaminho.Visible = True
            Framefoto.Visible = True
            Frameopcoes.Visible = True
            FrameCaptura.Visible = False

        Else
            Framecaminho.Visible = False
            FrameCaptura.Visible = True
            Framefoto.Visible = False
            Frameopcoes.Visible = False
        End If
    End Sub

    Private Sub Piccarregafoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Piccarregafoto.Click
        ' Abre o explorer e permite escolher a foto 
        Dim MinhaBox As New OpenFileDialog
        MinhaBox.Title = "Selecione o Arquivo de Imagem"
        MinhaBox.InitialDirectory = CStr(54)
        MinhaBox.Filter = "Arquivos no Formato JPG (*.jpg)|*.jpg|Todos os Formatos de Arquivo (*.*)|*.*"
        With MinhaBox
            MinhaBox.ShowDialog()
        End With
        ' Cancelling the dialog leaves FileName empty, so nothing changes.
        If Len(MinhaBox.FileName) = 0 Then
            Exit Sub
        Else
            Me.Txtcaminhoimagem.Text = MinhaBox.FileName
            ' The old image is disposed only after picfoto points at the new one. Image.FromFile
            ' keeps the chosen file open while the image is alive.
            Dim anterior As Image = Me.picfoto.Image
            Me.picfoto.Image = Image.FromFile(Txtcaminhoimagem.Text)
            If anterior IsNot Nothing Then anterior.Dispose()
            arquivosalvo = False
        End If

    End Sub


    Private Sub FrameCaptura_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles FrameCaptura.Paint

    End Sub


    Private Sub cmdcancelawebcam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancelawebcam.Click
        ' Checking the file option makes its CheckedChanged handler show the file panels.
        Me.Optviaarquivo.Checked = True
    End Sub
End Class
