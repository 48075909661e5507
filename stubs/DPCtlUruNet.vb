' Stand-in for DigitalPersona's DPCtlUruNet, the enrolment and identification controls of the U.are.U
' SDK, a device library that no registry serves. They capture through the DPUruNet stand-in's Reader,
' whose finger is the file that FINGERPRINT_SAMPLE names (see AmostraDigital.vb).
Imports System.Drawing
Imports System.Windows.Forms
Imports DPUruNet

Namespace DPCtlUruNet

    ''' <summary>
    ''' Ten finger buttons. Clicking a finger not yet enrolled starts its enrolment, which waits for
    ''' the finger on the reader; clicking an enrolled one deletes it.
    ''' </summary>
    Public Class EnrollmentControl
        Inherits UserControl

        Public Event OnStartEnroll(controle As EnrollmentControl, resultado As Constants.ResultCode, dedo As Integer)
        Public Event OnCaptured(controle As EnrollmentControl, captura As CaptureResult, dedo As Integer)
        Public Event OnEnroll(controle As EnrollmentControl, resultado As DataResult(Of Fmd), dedo As Integer)
        Public Event OnDelete(controle As EnrollmentControl, resultado As Constants.ResultCode, dedo As Integer)
        Public Event OnCancel(controle As EnrollmentControl, resultado As Constants.ResultCode, dedo As Integer)

        Private Shared ReadOnly nomesdedos As String() = {"Polegar direito", "Indicador direito", "Médio direito", "Anelar direito", "Mínimo direito",
                                                          "Polegar esquerdo", "Indicador esquerdo", "Médio esquerdo", "Anelar esquerdo", "Mínimo esquerdo"}
        Private ReadOnly botoes(9) As Button
        Private ReadOnly lblsituacao As New Label
        Private WithEvents relogio As New Timer With {.Interval = 500}
        Private dedoemcurso As Integer
        Private mascara As Integer

        Public Sub New(leitor As Reader, prioridade As Constants.CapturePriority)
            Reader = leitor
            lblsituacao.SetBounds(10, 5, 460, 30)
            lblsituacao.Text = "Selecione um dedo para cadastrar."
            Controls.Add(lblsituacao)
            For i As Integer = 0 To 9
                Dim botao As New Button With {.Text = nomesdedos(i), .Tag = i + 1}
                ' Right hand on the left column, left hand on the right one.
                botao.SetBounds(If(i < 5, 10, 245), 40 + (i Mod 5) * 45, 225, 38)
                AddHandler botao.Click, AddressOf Dedo_Click
                botoes(i) = botao
                Controls.Add(botao)
            Next
        End Sub

        Public Property Reader As Reader

        ''' <summary>
        ''' Bit (dedo - 1) is set for each finger enrolled, finger 1 being bit 0.
        ''' </summary>
        Public ReadOnly Property EnrolledFingerMask As Integer
            Get
                Return mascara
            End Get
        End Property

        ''' <summary>
        ''' Stops the enrolment under way, if any, and reports it through OnCancel.
        ''' </summary>
        Public Sub Cancel()
            If dedoemcurso = 0 Then Exit Sub
            Dim dedo As Integer = dedoemcurso
            Encerrar("Cadastro cancelado.")
            RaiseEvent OnCancel(Me, Constants.ResultCode.DP_SUCCESS, dedo)
        End Sub

        Private Sub Dedo_Click(sender As Object, e As EventArgs)
            If dedoemcurso <> 0 Then Exit Sub
            Dim dedo As Integer = CInt(DirectCast(sender, Button).Tag)
            Dim bit As Integer = 1 << (dedo - 1)
            If (mascara And bit) <> 0 Then
                mascara = mascara And Not bit
                botoes(dedo - 1).BackColor = SystemColors.Control
                lblsituacao.Text = nomesdedos(dedo - 1) & " excluído."
                RaiseEvent OnDelete(Me, Constants.ResultCode.DP_SUCCESS, dedo)
                Exit Sub
            End If
            dedoemcurso = dedo
            botoes(dedo - 1).BackColor = Color.Khaki
            lblsituacao.Text = "Coloque o dedo no leitor: " & nomesdedos(dedo - 1)
            RaiseEvent OnStartEnroll(Me, If(Reader Is Nothing, Constants.ResultCode.DP_DEVICE_FAILURE, Constants.ResultCode.DP_SUCCESS), dedo)
            relogio.Start()
        End Sub

        ''' <summary>
        ''' Looks at the reader twice a second until the finger is on it or the reader fails.
        ''' </summary>
        Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
            Dim dedo As Integer = dedoemcurso
            Dim falha As Boolean = True
            Dim lido As Byte() = Nothing
            If Reader IsNot Nothing Then lido = Reader.Capturar(falha)
            If falha Then
                Encerrar("Falha no leitor.")
                RaiseEvent OnCaptured(Me, New CaptureResult(Constants.ResultCode.DP_DEVICE_FAILURE, Nothing), dedo)
                Exit Sub
            End If
            If lido Is Nothing Then Exit Sub
            mascara = mascara Or (1 << (dedo - 1))
            botoes(dedo - 1).BackColor = Color.LightGreen
            Encerrar(nomesdedos(dedo - 1) & " cadastrado.")
            RaiseEvent OnCaptured(Me, New CaptureResult(Constants.ResultCode.DP_SUCCESS, New Fid(lido)), dedo)
            RaiseEvent OnEnroll(Me, New DataResult(Of Fmd)(Fmd.DoDedo(lido)), dedo)
        End Sub

        Private Sub Encerrar(situacao As String)
            relogio.Stop()
            If dedoemcurso <> 0 AndAlso (mascara And (1 << (dedoemcurso - 1))) = 0 Then botoes(dedoemcurso - 1).BackColor = SystemColors.Control
            dedoemcurso = 0
            lblsituacao.Text = situacao
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then relogio.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>
    ''' While identifying, reads the reader once a second and reports through OnIdentify the
    ''' gallery positions whose template equals the finger's.
    ''' </summary>
    Public Class IdentificationControl
        Inherits UserControl

        Public Event OnIdentify(controle As IdentificationControl, resultado As IdentifyResult)

        Private ReadOnly galeria As IEnumerable(Of Fmd)
        Private ReadOnly lblsituacao As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Private WithEvents relogio As New Timer With {.Interval = 1000}
        Private identificando As Boolean

        ''' <summary>
        ''' The gallery is read again at each capture, so a live collection such as a dictionary's
        ''' Values gives the positions in its current order.
        ''' </summary>
        Public Sub New(leitor As Reader, fmds As IEnumerable(Of Fmd), formato As Integer, maximo As Integer, prioridade As Constants.CapturePriority)
            Reader = leitor
            galeria = fmds
            MaximumResult = maximo
            Controls.Add(lblsituacao)
        End Sub

        Public Property Reader As Reader
        Public Property MaximumResult As Integer

        Public Sub StartIdentification()
            identificando = True
            lblsituacao.Text = "Coloque o dedo no leitor."
            relogio.Start()
        End Sub

        Public Sub StopIdentification()
            identificando = False
            relogio.Stop()
            lblsituacao.Text = ""
        End Sub

        Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
            If Reader Is Nothing Then Exit Sub
            Dim falha As Boolean
            Dim lido As Byte() = Reader.Capturar(falha)
            If falha Then
                ' A failed reader ends the identification; StartIdentification begins it again.
                StopIdentification()
                lblsituacao.Text = "Falha no leitor."
                RaiseEvent OnIdentify(Me, New IdentifyResult(Constants.ResultCode.DP_DEVICE_FAILURE, Nothing))
                Exit Sub
            End If
            If lido Is Nothing Then Exit Sub
            Dim capturada As Fmd = Fmd.DoDedo(lido)
            Dim indices As New List(Of Integer())
            Dim posicao As Integer = 0
            For Each modelo As Fmd In galeria
                If indices.Count >= MaximumResult Then Exit For
                If capturada.Igual(modelo) Then indices.Add(New Integer() {posicao})
                posicao += 1
            Next
            ' The timer rests while the handler runs, so a handler that waits on the user or calls
            ' DoEvents gets no second reading meanwhile.
            relogio.Stop()
            RaiseEvent OnIdentify(Me, New IdentifyResult(Constants.ResultCode.DP_SUCCESS, indices.ToArray()))
            If identificando Then relogio.Start()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then relogio.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
