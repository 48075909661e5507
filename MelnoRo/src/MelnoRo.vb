' Obtains a photo either from a webcam frame or from an image file, saves it as a JPEG in a Fotos
' folder beside the executable, and then records it through DadosFotos.
' IniciaComponentecapturafoto must be called first: it stores the photo type, code, database kind
' and connection string and fills the device list, and selecting a device starts the live preview.
' Capturing a frame or loading a file puts a copy into picfoto and calls salvafoto. On success the
' form exposes picfoto through Picture and sets its caption to "OK". Errors and cancellation are
' reported only through the caption text.
Imports System.IO
Imports AForge.Video.DirectShow
Imports AForge.Video
Public Class MelnoRo
    Dim VideoCaptureSource As VideoCaptureDevice
    ''' <summary>
    ''' The device list is read once, when the form is created, so cameras connected later are not
    ''' offered; combo box indexes line up with this collection because the combo box is filled by
    ''' iterating it.
    ''' </summary>
    Dim VideoDevices As New FilterInfoCollection(FilterCategory.VideoInputDevice)
    ''' <summary>
    ''' Set only after IniciaComponentecapturafoto gets past the empty-device check, so
    ''' CancelaCaptura does not stop a player that was never set up.
    ''' </summary>
    Dim webinicializada As Boolean = False
    Dim arquivosalvo As Boolean = True
    Public tipopic As Integer
    Public codigopic As String
    Dim tipobasedados As String
    Dim ConexaoClienteCrypt As String
    Public Picture As New System.Windows.Forms.PictureBox
    Private Sub MelnoRo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Function App_Path() As String

        Dim EXEPath As String = AppDomain.CurrentDomain.BaseDirectory
        ' The trailing separator lets callers append "Fotos" directly.
        If Mid(EXEPath, EXEPath.Length, 1) = "\" Or Mid(EXEPath, EXEPath.Length, 1) = "/" Then
            Return EXEPath
        Else
            Return EXEPath & IO.Path.DirectorySeparatorChar
        End If

    End Function
    Private Sub cboVideoSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVideoSource.SelectedIndexChanged
        ' create video source
        If cboVideoSource.SelectedItem Is "Dipositivo de Imagem não Conectado!" Then
            Exit Sub
        End If
        ' Stops the current camera before switching sources, so two devices are never attached to
        ' the player at once.
        If (VideoSourcePlayer1.IsRunning) Then
            VideoSourcePlayer1.SignalToStop()
            VideoSourcePlayer1.WaitForStop()
        End If


        VideoCaptureSource = New VideoCaptureDevice(VideoDevices(cboVideoSource.SelectedIndex).MonikerString)
        VideoSourcePlayer1.VideoSource = VideoCaptureSource
        VideoSourcePlayer1.Start()
        Exit Sub
    End Sub

    Private Sub cmdcapturar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcapturar.Click
        Dim bi As Image = Nothing
        Dim bm As Bitmap = Nothing
        Dim erro As String
        Try

            If VideoSourcePlayer1.IsRunning Then
                ' The frame is cloned and then copied into a new Bitmap, so picfoto owns an
                ' independent image and both intermediate objects can be disposed.
                Dim frame As Bitmap = VideoSourcePlayer1.GetCurrentVideoFrame()
                bi = DirectCast(frame.Clone(), Image)
                frame.Dispose()
                bm = New Bitmap(bi)
                bi.Dispose()
                picfoto.Image = bm
                picfoto.Visible = True
                ' If saving fails, the preview keeps running so the user can capture again.
                If salvafoto() = True Then

                    VideoSourcePlayer1.SignalToStop() ' Pare o dispositivo aqui para poupar memória e evitar que ele continue escrevendo na RAM
                    VideoSourcePlayer1.WaitForStop()

                    VideoSourcePlayer1.Visible = False

                    ' Picture becomes a reference to the picfoto control itself, not a copy of its
                    ' image.
                    Picture = picfoto
                    cmdcapturar.Visible = False

                    Me.Text = "OK"
                End If
            End If
        Catch ex As Exception
            erro = Err.Description
            Me.Text = "ERRO: Não foi possível carregar Dispositivo de imagem... Erro:" & Err.Description
        End Try

    End Sub
    Private Function salvafoto() As Boolean
        Dim CaminhoIMG As String
        Dim Nomefoto As String
        Dim letrafoto As String
        Dim immage As Bitmap
        Try
            ' Errors while creating the folder are swallowed; any real problem shows up later as a
            ' failed Save.
            If Not Directory.Exists(App_Path() & "Fotos") Then
                Directory.CreateDirectory(App_Path() & "Fotos")
            End If
        Catch ex As Exception
        End Try
        ' Worked example: tipopic 3 with codigopic "123" gives "C3123.jpg". tipopic 12 falls to
        ' Case Else and gives "X12123.jpg".
        Select Case tipopic
            Case 1
                letrafoto = "A"
            Case 2
                letrafoto = "B"
            Case 3
                letrafoto = "C"
            Case 4
                letrafoto = "D"
            Case 5
                letrafoto = "E"
            Case 6
                letrafoto = "F"
            Case 7
                letrafoto = "G"
            Case 8
                letrafoto = "H"
            Case 9
                letrafoto = "I"
            Case Else
                letrafoto = "X"
        End Select

        Nomefoto = letrafoto & tipopic & codigopic & ".jpg"
        CaminhoIMG = App_Path() & "Fotos\" & Nomefoto

        If IsNothing(picfoto.Image) Then
            Me.Text = "ERRO: Não há imagem a ser salva!"
            salvafoto = False
        Else
            ' The saved image is a separate copy, and the Finally block disposes it whether or not
            ' the save succeeds.
            immage = New Bitmap(picfoto.Image)

            Try
                ' An existing file with the same type and code is deleted first, so a new photo
                ' replaces the old one.
                If File.Exists(CaminhoIMG) Then
                    Kill(CaminhoIMG)
                End If

                immage.Save(CaminhoIMG, System.Drawing.Imaging.ImageFormat.Jpeg)

            Catch ex As Exception
                Me.Text = "ERRO: Não foi possível salvar arquivo em pasta local. Verifique se o mesmo se encontra em uso! Caminho: " & CaminhoIMG
                salvafoto = False

                Exit Function
            Finally
                immage.Dispose()
            End Try

            ' The database record is written only after the JPEG exists on disk, and the result of
            ' this function is exactly the result of Gravarfotos.
            Dim objfotos As New DadosFotos()
            If objfotos.Gravarfotos(tipopic, codigopic, CaminhoIMG, tipobasedados, ConexaoClienteCrypt) = True Then
                salvafoto = True
            Else
                salvafoto = False
            End If
        End If


        Exit Function

    End Function
    ''' <summary>
    ''' After Save the stream position is at the end of the data, so a caller must rewind it before
    ''' reading. The caller also owns the stream and must dispose it.
    ''' </summary>
    Public Function ImageToStream(ByVal image As Image, ByVal format As System.Drawing.Imaging.ImageFormat) As Stream
        Dim memoryStream As New System.IO.MemoryStream
        image.Save(memoryStream, format)
        Return (memoryStream)
    End Function

    ''' <summary>
    ''' Clears any previous image and returns False, switching to the file tab, when no camera is
    ''' found. Setting SelectedIndex to 0 below raises SelectedIndexChanged, which starts the
    ''' preview of the first device.
    ''' </summary>
    Public Function IniciaComponentecapturafoto(ByVal tipofoto As Integer, ByVal codigofoto As String, ByVal tipobasedadostmp As String, ByVal ConexaoClienteCrypttmp As String) As Boolean
        tipopic = tipofoto
        codigopic = codigofoto
        picfoto.Image = Nothing
        Picture.Image = Nothing
        tipobasedados = tipobasedadostmp
        ConexaoClienteCrypt = ConexaoClienteCrypttmp

        FrameCaptura.Visible = True

        cboVideoSource.Items.Clear()

        ' If the collection is Nothing, the device list stays empty but the function still returns
        ' True.
        If Not IsNothing(VideoDevices) Then

            If VideoDevices.Count = 0 Then
                cboVideoSource.Items.Add("Dipositivo de Imagem não Conectado!")
                Taborigemfoto.SelectedIndex = 1
                Return False
            End If

            For Each device As FilterInfo In VideoDevices
                cboVideoSource.Items.Add(device.Name)
            Next

            cboVideoSource.SelectedIndex = 0
            VideoSourcePlayer1.Visible = True
        End If

        webinicializada = True
        picfoto.Visible = False
        cboVideoSource.Visible = True
        cmdcapturar.Visible = True

        cmdcapturar.Enabled = True
        Return True
    End Function

    Private Sub picfoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfoto.Click

    End Sub

    Private Sub cmdcancelawebcam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancelawebcam.Click
        CancelaCaptura()
    End Sub

    Public Sub CancelaCaptura()
        If webinicializada Then
            VideoSourcePlayer1.SignalToStop()
            VideoSourcePlayer1.WaitForStop()
        End If

        Me.Text = "CANCELA"

    End Sub

    Private Sub Piccarregafoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Piccarregafoto.Click
        Dim fd2 As OpenFileDialog

        ' The preview is stopped before the dialog opens, so the camera does not keep running
        ' while a file is chosen.
        VideoSourcePlayer1.SignalToStop()
        VideoSourcePlayer1.WaitForStop()

        picfoto.Image = Nothing


        fd2 = New OpenFileDialog()
        fd2.Title = "Selecione o Arquivo de Imagem"
        fd2.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonPictures)
        fd2.Filter = "Arquivos no Formato JPG (*.jpg)|*.jpg|Arquivos no Formato PNG (*.png)|*.png|Todos os Formatos de Arquivo (*.*)|*.*"

        With fd2
            .ShowDialog()
            ' A cancelled dialog leaves FileName empty, and Len gives 0, which counts as False.
            If Len(.FileName) Then
                Txtcaminhoimagem.Text = fd2.FileName
                Try
                    ' The file is copied into a new Bitmap inside Using, so its file handle is
                    ' released and the chosen file is not kept locked.
                    Using imgarquivo As Image = System.Drawing.Image.FromFile(Txtcaminhoimagem.Text)
                        picfoto.Image = New Bitmap(imgarquivo)
                    End Using
                Catch ex As Exception
                    Me.Text = "ERRO: Não foi possível carregar o arquivo de imagem... Erro:" & ex.Message
                    Exit Sub
                End Try
                If salvafoto() = True Then
                    Picture = picfoto
                    Me.Text = "OK"
                End If
            End If
        End With
    End Sub

    Private Sub Cmdcancela2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmdcancela2.Click
        CancelaCaptura()
    End Sub

    Private Sub Taborigemfoto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Taborigemfoto.SelectedIndexChanged
        ' Index 1 is the file-loading tab; an empty path box is pre-filled with the shared
        ' Pictures folder.
        If Taborigemfoto.SelectedIndex = 1 Then
            If Txtcaminhoimagem.Text.Trim = "" Then
                Txtcaminhoimagem.Text = Environment.GetFolderPath(Environment.SpecialFolder.CommonPictures)
            End If
        End If
    End Sub
End Class
