Imports System.IO.Ports
''' <summary>
''' Each command is three bytes: FF, channel number, then state (0 off, 1 on). The array holds four
''' bytes, but only the first three are sent.
''' </summary>
Module funcoesusbonerelay

    ''' <summary>
    ''' Sends nothing and returns False when the port is closed. numporta must be 0 to 255 to fit a
    ''' Byte.
    ''' </summary>
    Public Function parardispositivo(controladorserial As SerialPort, numporta As Integer) As Boolean
        If controladorserial.IsOpen Then
            Dim Bytes(3) As Byte
            Bytes(0) = &HFF 'Código para enviar comandos
            Bytes(1) = numporta '0x01 a 0x04 para enviar comandos para os Canais 1 até 4 respectivamente
            Bytes(2) = 0 'Código 0x00 desliga o Canal (em outro código, ele liga o Canal)
            controladorserial.Write(Bytes, 0, 3) ' O terceiro argumento é a quantidade de Bytes a ser transmitido
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub carregaportasdiponiveis(comboporta As ComboBox)
        comboporta.Items.Clear()
        Dim porta As String
        For Each porta In SerialPort.GetPortNames
            comboporta.Items.Add(porta)
        Next
    End Sub

    ''' <summary>
    ''' On an error the message box appears only when mensagem is True. Resume Next then continues,
    ''' so the IsOpen check still sets the status text and the result.
    ''' </summary>
    Public Function abrirportadispositivo(controladorserial As SerialPort, porta As String, mensagem As Boolean) As Boolean
        On Error GoTo TrataErro
        If controladorserial.IsOpen Then
            controladorserial.Close()
            controladorserial.PortName = porta
            controladorserial.Open()
        Else
            controladorserial.PortName = porta
            controladorserial.Open()
        End If

        If controladorserial.IsOpen Then
            FrmTelaPrincipal.StatusServidor.Text = "Porta Aberta com Sucesso!"
            Return True
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Não foi possível abrir Porta " & porta & " !"
            Return False
        End If
        Exit Function
TrataErro:
        Select Case Err.Number
        End Select
        If mensagem = True Then
            MsgBox("Erro Ao Abrir Porta de Dispositivo!" & Chr(13) & Err.Number & " - " & Err.Description, vbExclamation, nomeaplicativo)
        Else

        End If
        Resume Next
    End Function

    Public Sub fecharportadispositivo(controladorserial As SerialPort)
        controladorserial.Close()
        FrmTelaPrincipal.StatusServidor.Text = "Porta Fechada com Sucesso!"
    End Sub

    ''' <summary>
    ''' Times of zero or less become one second, so the interval is seconds times 1000 (5 gives 5000
    ''' ms). The timer starts only after the command is sent.
    ''' </summary>
    Public Function acionardispositivo(controladorserial As SerialPort, temposeg As Integer, numsaida As Integer, temporizadordispositivo As Timer) As Boolean
        If temposeg <= 0 Then
            temposeg = 1
        End If
        temporizadordispositivo.Interval = (temposeg) * 1000
        If controladorserial.IsOpen Then
            Dim Bytes(3) As Byte
            Bytes(0) = &HFF 'Código para enviar comandos
            Bytes(1) = numsaida '0x01 a 0x04 para enviar comandos para os Canais 1 até 4 respectivamente
            Bytes(2) = 1 'Código 0x00 desliga o Canal (em outro código, ele liga o Canal)
            controladorserial.Write(Bytes, 0, 3) ' O terceiro argumento é a quantidade de Bytes a ser transmitido
            temporizadordispositivo.Start()
            Return True
        Else
            Return False
        End If

    End Function

    Public Function ligardispositivo(controladorserial As SerialPort, numsaida As Integer) As Boolean

        If controladorserial.IsOpen Then
            Dim Bytes(3) As Byte
            Bytes(0) = &HFF 'Código para enviar comandos
            Bytes(1) = numsaida '0x01 a 0x04 para enviar comandos para os Canais 1 até 4 respectivamente
            Bytes(2) = 1 'Código 0x00 desliga o Canal (em outro código, ele liga o Canal)
            controladorserial.Write(Bytes, 0, 3) ' O terceiro argumento é a quantidade de Bytes a ser transmitido
            Return True
        Else
            Return False
        End If
    End Function

End Module
