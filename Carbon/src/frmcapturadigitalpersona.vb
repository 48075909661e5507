' Fingerprint capture form that stores a template on an employee or client record, using the code,
' name and type passed to IniciaTelaCapturaDigitalCarbon. That call must come first, because later
' handlers read the record code and type back from lblcodigo and lbltipo. With reader type 2, a
' DPUruNet EnrollmentControl raises events; OnEnroll serializes the enrolled Fmd to XML in
' txtimpressaodigital, and Concluir saves that text. With reader type 3, the Capturar button grabs
' an image from the iDBio, enrolls the finger on the device under the numeric code, reads the
' template string back and saves it immediately.
#Region "Option Definitions"
Option Explicit On
Option Infer Off

#End Region

#Region "Imports"
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Threading.Tasks
Imports DPCtlUruNet
Imports DPUruNet
Imports ControliD
Imports zalratec

#End Region

#Region "Namespaces"

#End Region

Public Class frmcapturadigitalpersona

#Region "Fields"
    ''' <summary>
    ''' Data-access objects used to write the captured template to an employee record (tipo 1) or a
    ''' client record (tipo 2).
    ''' </summary>
    Dim classebuscafuncionarios As Dadosfuncionarios = New Dadosfuncionarios
    Dim classebuscaclientes As Dadosclientes = New Dadosclientes

    Private tipoleitor As Integer

    ''' <summary>
    ''' Reader handed to the EnrollmentControl; disposed and cleared in OnCaptured when a capture
    ''' fails.
    ''' </summary>
    Private CurrentReader As Reader
    Private WithEvents enrollmentControl As EnrollmentControl

    ''' <summary>
    ''' iDBio device handle shared by initialization, image capture, enrollment and template ID
    ''' listing.
    ''' </summary>
    Private idbio As New ControliD.CIDBio

    Dim iDsList As New ListView

#End Region

#Region "Properties"
    ''' <summary>
    ''' Enrolled Fmds keyed by finger position: OnEnroll adds entries and OnDelete removes them.
    ''' </summary>
    Public Property Fmds() As Dictionary(Of Short, Fmd)
        Get
            Return _fmds
        End Get

        Set(ByVal value As Dictionary(Of Short, Fmd))
            _fmds = value
        End Set
    End Property

    Private _fmds As Dictionary(Of Short, Fmd) = New Dictionary(Of Short, Fmd)

#End Region

#Region "Constructors"

#End Region

#Region "Methods"

    Dim _readers As ReaderCollection
    Public Sub IniciaTelaCapturaDigitalCarbon(ByVal tipoleitor As Integer, ByVal codigo As String, ByVal nome As String, ByVal tipo As Integer)
        lblnome.Text = nome
        lbltipo.Text = tipo
        lblcodigo.Text = codigo

        tipoleitor = tipoleitor

        ' 2 selects the DPUruNet enrollment control, 3 selects the iDBio flow; any other value
        ' only fills the labels.
        Select Case tipoleitor
            Case 2
                ' The ComboBox is never shown; it only collects serial numbers so that index 0,
                ' the first reader found, can be selected. With no readers, CurrentReader keeps
                ' its previous value, which is Nothing on first use.
                Dim selDevice As New ComboBox

                _readers = ReaderCollection.GetReaders
                For Each r As Reader In _readers
                    selDevice.Items.Add(r.Description.SerialNumber)
                Next

                If selDevice.Items.Count > 0 Then
                    selDevice.SelectedIndex = 0
                    CurrentReader = _readers.Item(selDevice.SelectedIndex)
                End If

                ' The control is built once and reused on later calls, which only swap in the
                ' current reader.
                If enrollmentControl Is Nothing Then
                    enrollmentControl = New EnrollmentControl(CurrentReader, DPUruNet.Constants.CapturePriority.DP_PRIORITY_COOPERATIVE)
                    'EnrollmentControl
                    '
                    enrollmentControl.BackColor = System.Drawing.SystemColors.Window
                    enrollmentControl.Location = New System.Drawing.Point(3, 3)
                    enrollmentControl.Name = "ctlEnrollmentControl"
                    enrollmentControl.Size = New System.Drawing.Size(482, 346)
                    enrollmentControl.TabIndex = 0
                Else
                    enrollmentControl.Reader = CurrentReader
                End If

                Me.Controls.Add(enrollmentControl)
            Case 3


                cmdconcluir.Visible = False
                cmdcapturar.Visible = True
                btnCancel.Visible = False

                lblmarcaleitor.Text = "IDBio Control ID"

                ' The capture button is enabled only when the device answers GetDeviceInfo.
                If InitDeviceBio() Then
                    lblinstrucoes.Text = "Clique em CAPTURAR"

                    cmdcapturar.Enabled = True
                End If

        End Select
    End Sub

    'Inicialização Controler ID

    Private Sub SaveConfig(param As ControliD.ConfigParam, value As String)
        idbio.SetParameter(param, value)
    End Sub


    ''' <summary>
    ''' Asks the device for firmware version, serial and model through ByRef arguments; a negative
    ''' RetCode means failure and its text goes to the main form's status bar. On success it
    ''' switches the device to asynchronous mode before reporting the connection.
    ''' </summary>
    Public Function InitDeviceBio() As Boolean
        FrmTelaPrincipal.StatusServidor.Text = "Inicializando IDBio... "
        Dim serial, fwversion, model As String
        Dim ret As ControliD.RetCode = idbio.GetDeviceInfo(fwversion, serial, model)
        If ret < 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Falha ao conectar-se ao iDBio: " + ControliD.CIDBio.GetErrorMessage(ret)
            Return False
        End If

        SaveConfig(ControliD.ConfigParam.CFG_USE_ASYNC, ControliD.YesNo.YES)

        FrmTelaPrincipal.StatusServidor.Text = "iDBio conectado! Serial: " + serial + " Modelo: " + model + " Versão:" + fwversion
        Return True
    End Function

    Private Sub frmcapturadigitalpersona_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Each EnrollmentControl handler logs the reader name, or a no-reader note, because the
    ''' control can raise events while its Reader is Nothing.
    ''' </summary>
    Private Sub enrollment_OnCancel(ByVal enrollmentControl As EnrollmentControl, ByVal result As DPUruNet.Constants.ResultCode, ByVal fingerPosition As Integer) Handles enrollmentControl.OnCancel
        If enrollmentControl.Reader IsNot Nothing Then
            SendMessage("OnCancel:  " & enrollmentControl.Reader.Description.Name & ", finger " & fingerPosition & "")
        Else
            SendMessage("OnCancel:  No Reader Connected, finger " & fingerPosition & "")
        End If

        btnCancel.Enabled = False
    End Sub

    Private Sub enrollment_OnCaptured(ByVal enrollmentControl As EnrollmentControl, ByVal captureResult As CaptureResult, ByVal fingerPosition As Integer) Handles enrollmentControl.OnCaptured
        If enrollmentControl.Reader IsNot Nothing Then
            SendMessage("OnCaptured:  " & enrollmentControl.Reader.Description.Name & ", finger " & fingerPosition & ", quality " & captureResult.Quality.ToString())
        Else
            SendMessage("OnCaptured:  No Reader Connected, finger " & fingerPosition & "")
        End If

        ' On a failed capture, the reader is disposed and detached from the control
        ' (_enrollmentControl is the storage behind the WithEvents field), so later captures need
        ' IniciaTelaCapturaDigitalCarbon to assign a reader again.
        If captureResult.ResultCode <> DPUruNet.Constants.ResultCode.DP_SUCCESS Then
            If CurrentReader IsNot Nothing Then
                CurrentReader.Dispose()
                CurrentReader = Nothing
            End If

            _enrollmentControl.Reader = Nothing
            MessageBox.Show(("Error:  " + captureResult.ResultCode.ToString()))
            btnCancel.Enabled = False
            Return
        End If

        If captureResult.Data IsNot Nothing Then
            ' Each view replaces the preview and the previous bitmap is disposed, so with several
            ' views only the last one stays displayed.
            For Each fiv As Fid.Fiv In captureResult.Data.Views
                Dim imagemAnterior As Image = pbFingerprint.Image
                pbFingerprint.Image = CreateBitmap(fiv.RawImage, fiv.Width, fiv.Height)
                If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
            Next
        End If
    End Sub

    Private Sub enrollment_OnDelete(ByVal enrollmentControl As EnrollmentControl, ByVal result As DPUruNet.Constants.ResultCode, ByVal fingerPosition As Integer) Handles enrollmentControl.OnDelete
        If enrollmentControl.Reader IsNot Nothing Then
            SendMessage("OnDelete:  " & enrollmentControl.Reader.Description.Name & ", finger " & fingerPosition & "")
            SendMessage("Enrollment Finger Mask: " & _enrollmentControl.EnrolledFingerMask)
        Else
            SendMessage("OnDelete:  No Reader Connected, finger " & fingerPosition & "")
        End If

        ' Dictionary.Remove returns False without throwing when the finger was never enrolled.
        Fmds.Remove(CShort(fingerPosition))
        Dim count As Integer = Fmds.Count
    End Sub

    Private Sub enrollment_OnEnroll(ByVal enrollmentControl As EnrollmentControl, ByVal result As DataResult(Of Fmd), ByVal fingerPosition As Integer) Handles enrollmentControl.OnEnroll
        lblinstrucoes2.Visible = False
        lblinstrucoes.Text = "Poderá Agora cadastrar um novo dedo ou finalizar a captura clicando em [CONCLUIR]"

        If enrollmentControl.Reader IsNot Nothing Then
            SendMessage("OnEnroll:  " & enrollmentControl.Reader.Description.Name & ", finger " & fingerPosition & "")
            SendMessage("Enrollment Finger Mask: " & _enrollmentControl.EnrolledFingerMask)
        Else
            SendMessage("OnEnroll:  No Reader Connected, finger " & fingerPosition & "")
        End If

        ' Dictionary.Add throws if the same finger position is already present, so a finger has to
        ' be deleted before it is enrolled again.
        If result IsNot Nothing AndAlso result.Data IsNot Nothing Then
            Fmds.Add(CShort(fingerPosition), result.Data)

            ' Only the XML of the most recent enrollment is kept in the text box, and that text is
            ' what cmdconcluir_Click saves.
            Dim resultSetch As String = Fmd.SerializeXml(result.Data)

            txtimpressaodigital.Text = resultSetch
            lblinstrucoes.Text = "Impressão Digital Capturada com Sucesso!"
            ' An enabled Concluir button doubles as the unsaved-capture flag that
            ' cmdsaitelacaptura_Click checks.
            cmdconcluir.Enabled = True
        End If

        btnCancel.Enabled = False
    End Sub

    Private Sub enrollment_OnStartEnroll(ByVal enrollmentControl As EnrollmentControl, ByVal result As DPUruNet.Constants.ResultCode, ByVal fingerPosition As Integer) Handles enrollmentControl.OnStartEnroll
        If enrollmentControl.Reader IsNot Nothing Then
            lblinstrucoes.Text = ("")
            lblinstrucoes2.Visible = True

            SendMessage("OnStartEnroll:  " & enrollmentControl.Reader.Description.Name & ", finger " & fingerPosition & "")
        Else
            SendMessage("OnStartEnroll:  No Reader Connected, finger " & fingerPosition & "")
        End If

        ' Cancel is enabled only while an enrollment is running; the cancel, capture-failure and
        ' enroll handlers disable it again.
        btnCancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Appends to the log with a blank line between entries and scrolls to the end so the newest
    ''' entry stays visible.
    ''' </summary>
    Private Sub SendMessage(ByVal message As String)
        txtMessage.Text &= message & vbCrLf & vbCrLf
        txtMessage.SelectionStart = txtMessage.TextLength
        txtMessage.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Turns an 8-bit grayscale buffer into a 24bpp bitmap by repeating each byte as blue, green
    ''' and red. For example, bytes {10, 200} become {10,10,10,200,200,200}. The buffer must hold at
    ''' least width × height bytes.
    ''' </summary>
    Public Function CreateBitmap(ByVal bytes() As Byte, ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim rgbBytes(bytes.Length * 3 - 1) As Byte
        For i As Integer = 0 To bytes.Length - 1
            rgbBytes(i * 3) = bytes(i)
            rgbBytes(i * 3 + 1) = bytes(i)
            rgbBytes(i * 3 + 2) = bytes(i)
        Next

        Dim bmp As New Bitmap(width, height, PixelFormat.Format24bppRgb)
        Dim r As New Rectangle(0, 0, bmp.Width, bmp.Height)
        Dim bmpData As BitmapData = bmp.LockBits(r, ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
        ' Rows are copied one at a time because Stride is padded to a multiple of 4. For example,
        ' width 357 gives 1071 data bytes per row but a stride of 1072, so a single block copy
        ' would shift every later row.
        For i As Integer = 0 To bmp.Height - 1
            Dim location As New IntPtr(bmpData.Scan0.ToInt64() + bmpData.Stride * i)
            Marshal.Copy(rgbBytes, i * bmp.Width * 3, location, bmp.Width * 3)
        Next
        bmp.UnlockBits(bmpData)

        Return bmp
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Select Case MsgBox("Tem certeza que deseja cancelar a Captura?", MsgBoxStyle.YesNo, "Carbon Services")
            Case MsgBoxResult.Yes
                ' Cancel makes the control raise OnCancel, which disables this button.
                enrollmentControl.Cancel()
                lblinstrucoes2.Visible = False
                lblinstrucoes.Text = "Instruções:" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Selecione um dedo para Capturar a impressão Digital."
        End Select
    End Sub

    Private Sub cmdsaitelacaptura_Click(sender As Object, e As EventArgs) Handles cmdsaitelacaptura.Click

        ' Concluir is enabled only after a successful enrollment, so the prompt appears only when
        ' there is unsaved XML.
        If cmdconcluir.Enabled = True Then
            If MsgBox("Deseja realmente sair sem salvar a impressão Capturada?", vbQuestion + vbYesNo, nomeaplicativo) = vbNo Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    Private Sub cmdconcluir_Click(sender As Object, e As EventArgs) Handles cmdconcluir.Click

        ' Type "1" saves to an employee and "2" to a client; any other value closes the form
        ' without saving.
        Select Case lbltipo.Text
            Case "1"
                classebuscafuncionarios.AlteraimpressaoDigitalFuncionario(lblcodigo.Text, txtimpressaodigital.Text, CStr(tipobasedados), ConexaoClienteCrypt)
            Case "2"
                classebuscaclientes.AlteraimpressaoDigitalcliente(lblcodigo.Text, txtimpressaodigital.Text, CStr(tipobasedados), ConexaoClienteCrypt)
        End Select

        Me.Close()
    End Sub

    Private Sub lblinstrucoes2_Click(sender As Object, e As EventArgs) Handles lblinstrucoes2.Click

    End Sub


    ''' <summary>
    ''' Refreshes the off-screen ID list from the device; on error the list keeps its previous
    ''' contents and only the instruction label changes.
    ''' </summary>
    Private Sub ReloadIDs()
        Dim ids() As Int64
        Dim ret As ControliD.RetCode = idbio.GetTemplateIDs(ids)
        If ret < 0 Then
            lblinstrucoes.Text = "Erro ao carregar códigos: " + ControliD.CIDBio.GetErrorMessage(ret) + vbCrLf
            Return
        End If

        iDsList.Items.Clear()
        For Each id As Int64 In ids
            iDsList.Items.Add(id.ToString())
        Next

    End Sub


    Private Sub RenderImage(ByVal imageBuf() As Byte, ByVal width As UInteger, ByVal height As UInteger)
        Dim img As Bitmap = FuncoesGerais.ImageBufferToBitmap(imageBuf, width, height)
        pbFingerprint.Image = img
    End Sub

    ''' <summary>
    ''' The blocking CaptureImage call runs on the thread pool so the form stays responsive. Its
    ''' ByRef outputs are packed into a FingerImage because locals inside the lambda are not visible
    ''' after Await. The code after Await resumes on the UI thread, so it can update the controls
    ''' directly. The button stays disabled during the capture to block a second concurrent capture,
    ''' and it is re-enabled on error.
    ''' </summary>
    Private Async Sub cmdcapturar_ClickAsync(sender As Object, e As EventArgs) Handles cmdcapturar.Click

        lblinstrucoes.Text = "Coloque o Dedo no Sensor..." & vbCrLf
        Me.cmdcapturar.Enabled = False

        Dim im As FingerImage = Await Task.Run(Function()
                                                   Dim imageBuf As Byte() = Nothing
                                                   Dim width As UInteger = 0
                                                   Dim height As UInteger = 0
                                                   Dim capRet As ControliD.RetCode = idbio.CaptureImage(imageBuf, width, height)
                                                   Return New FingerImage With {
                                                       .ret = capRet,
                                                       .imageBuf = imageBuf,
                                                       .width = width,
                                                       .height = height
                                                   }
                                               End Function)
        If im.ret < 0 Then
            lblinstrucoes.Text = "Erro ao Capturar Impressão: " + ControliD.CIDBio.GetErrorMessage(im.ret) + ControlChars.CrLf
            pbFingerprint.Image = Nothing
            Me.cmdcapturar.Enabled = True
            Return
        End If

        RenderImage(im.imageBuf, im.width, im.height)

        ' The image captured above is only shown as a preview; enrollment does a separate capture
        ' on the device.
        Await IniciaGravarTemplateIDBioAsync(lblcodigo.Text) 'vai para função que grava o template no ControlCome no banco de dados e lê o template

    End Sub

    Private Async Function IniciaGravarTemplateIDBioAsync(ByVal codigo As String) As Task
        'dar start na captura utilizando o codigo no objeto userControlv
        Try
            ' A non-numeric code throws here and is reported by the Catch block as an invalid
            ' code. Any other exception in the block also ends up there.
            Dim code As Long = Long.Parse(codigo)
            lblinstrucoes.Text = "Capturando... Coloque e retire o dedo do leitor por algumas vezes..." & vbCrLf
            Dim capRet As Task(Of ControliD.RetCode)
            Dim ret As ControliD.RetCode

            ' CaptureAndEnroll stores the template on the device under the record code, so the
            ' same number later retrieves it with GetTemplate.
            capRet = Task.Run(Function() idbio.CaptureAndEnroll(code))
            ret = Await capRet

            If ret < 0 Then
                cmdcapturar.Enabled = True

                lblinstrucoes.Text = "Erro Capturando: " + ControliD.CIDBio.GetErrorMessage(ret) + vbCrLf
                ' -9 replaces the generic error text with the message about an existing
                ' registration, asking for another finger.
                If ret = -9 Then
                    lblinstrucoes.Text = "Já existe cadastro para esta Impressão Digital!" & vbCrLf & "Tente outro dedo!"
                End If
                Return
            Else

                'Utiliza biblioteca para gerar o string do template que foi gravado no dispositivo
                Dim idbio As New ControliD.CIDBio()
                Dim template As String = "" 'variavelcom template

                'inicializa variavel template com o template do dispositivo. Deve-se utilizar o "code" que reprenta o codigo utilizado na captura
                Dim retb As ControliD.RetCode = idbio.GetTemplate(CLng(lblcodigo.Text), template)
                If retb < 0 Then
                    cmdcapturar.Enabled = True
                    lblinstrucoes.Text = "Erro ao Ler Template: " + ControliD.CIDBio.GetErrorMessage(retb) + vbCrLf
                    Return
                End If

                'salva a variavel template com o string do template gerado no banco de dados para ser recuperado depois na sincronização com o dispositivo
                Dim inserir As Boolean
                ' Unlike Concluir, any type other than "2" saves to an employee, and the base type
                ' argument is fixed at 2 instead of tipobasedados.
                If lbltipo.Text = "2" Then
                    inserir = classebuscaclientes.AlteraimpressaoDigitalcliente(lblcodigo.Text, template, CStr(2), ConexaoClienteCrypt)
                Else
                    inserir = New Dadosfuncionarios().AlteraimpressaoDigitalFuncionario(lblcodigo.Text, template, CStr(2), ConexaoClienteCrypt)
                End If


                If inserir = True Then 'Grava a impressão Digital no banco de dados
                    ' After a successful save the capture button stays disabled, so one form
                    ' session enrolls only one finger on the iDBio.
                    Me.cmdcapturar.Enabled = False

                    lblinstrucoes.Text = "Capturado com Sucesso! Código: " & code & " - " & lblnome.Text

                Else
                    lblinstrucoes.Text = "Erro ao Salvar Impressão Digital após Captura! Código: " & code & " - " & lblnome.Text

                End If

            End If

        Catch ex As Exception

            lblinstrucoes.Text = "Código Inválido!" & ex.Message & vbCrLf


        End Try

    End Function

    ''' <summary>
    ''' Carries CaptureImage's return code, pixel buffer and dimensions out of the Task.Run lambda;
    ''' the buffer is meaningful only when ret is not negative.
    ''' </summary>
    Public Structure FingerImage
        Public ret As ControliD.RetCode
        Public imageBuf() As Byte
        Public width As UInteger
        Public height As UInteger
    End Structure


#End Region

End Class
