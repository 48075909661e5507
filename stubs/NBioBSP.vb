' Stand-in for Nitgen's NBioBSP .NET SDK (NITGEN.SDK.NBioBSP): the reader calls and the IndexSearch
' engine, a device library that no registry serves. The reader is present while FINGERPRINT_SAMPLE is
' set and its finger is the file it names (see AmostraDigital.vb). A FIR holds the template made from
' the finger's bytes and the enrolment payload; its text form is the template in hexadecimal, then
' "-" and the payload in hexadecimal. IndexSearch finds the entries whose template equals the finger's.
Imports System.IO
Imports System.Text

Namespace NITGEN.SDK.NBioBSP

    Public Class NBioAPI

        ' The codes this stand-in answers with. 261, 1284 and 1286 mean to the callers what they
        ' mean here.
        Friend Const NBIO_OK As UInteger = 0
        Friend Const ERRO_LEITOR_DESCONECTADO As UInteger = &H105UI
        Friend Const ERRO_FIR_INVALIDO As UInteger = &H502UI
        Friend Const ERRO_ARQUIVO As UInteger = &H503UI
        Friend Const ERRO_BASE_NAO_ENCONTRADA As UInteger = &H504UI
        Friend Const ERRO_TENTE_NOVAMENTE As UInteger = &H506UI
        Friend Const ERRO_NAO_LOCALIZADO As UInteger = &H507UI

        Private aberto As Boolean
        Private configuracao As New Type.INIT_INFO_0 With {.DefaultTimeout = 10000}

        ''' <summary>
        ''' Any device number opens the same reader here because the argument is ignored, whereas
        ''' the SDK opens the device whose ID it is given, with AUTO picking one of those attached.
        ''' </summary>
        Public Function OpenDevice(dispositivo As Short) As UInteger
            aberto = AmostraDigital.LeitorConectado()
            Return If(aberto, NBIO_OK, ERRO_LEITOR_DESCONECTADO)
        End Function

        Public Function CloseDevice(dispositivo As Short) As UInteger
            aberto = False
            Return NBIO_OK
        End Function

        Public Function GetDeviceInfo(dispositivo As Short, ByRef informacao As Type.DEVICE_INFO_0) As UInteger
            If Not LeitorAberto() Then Return ERRO_LEITOR_DESCONECTADO
            ' The SDK fills DEVICE_INFO_0 with the reader's details; this stub hands back an empty
            ' object with no fields.
            informacao = New Type.DEVICE_INFO_0
            Return NBIO_OK
        End Function

        Public Function GetInitInfo(ByRef informacao As Type.INIT_INFO_0) As UInteger
            informacao = configuracao.Copia()
            Return NBIO_OK
        End Function

        Public Function SetInitInfo(informacao As Type.INIT_INFO_0) As UInteger
            configuracao = informacao.Copia()
            Return NBIO_OK
        End Function

        Public Function GetVersion(ByRef versao As Type.VERSION) As UInteger
            ' The SDK reports its version numbers; this stub returns an empty VERSION with nothing
            ' in it.
            versao = New Type.VERSION
            Return NBIO_OK
        End Function

        ''' <summary>
        ''' Reads the finger once and makes a new FIR of it carrying the payload. The stored FIR
        ''' is not used: each enrolment makes a FIR of its own.
        ''' </summary>
        Public Function Enroll(firarmazenado As Type.HFIR, ByRef novofir As Type.HFIR, carga As Type.FIR_PAYLOAD) As UInteger
            Dim modelo As Byte() = Nothing
            Dim retorno As UInteger = LerModelo(0, modelo)
            If retorno = NBIO_OK Then novofir = New Type.HFIR(modelo, If(carga Is Nothing, Nothing, carga.Data))
            Return retorno
        End Function

        ''' <summary>
        ''' Waits up to timeout milliseconds (the DefaultTimeout when 0 or less) for the finger.
        ''' </summary>
        Public Function Capture(ByRef firlido As Type.HFIR, timeout As Integer, opcoes As Type.WINDOW_OPTION) As UInteger
            Dim modelo As Byte() = Nothing
            Dim retorno As UInteger = LerModelo(timeout, modelo)
            If retorno = NBIO_OK Then firlido = New Type.HFIR(modelo, Nothing)
            Return retorno
        End Function

        Public Function GetFIRFromHandle(fir As Type.HFIR, ByRef firbinario As Type.FIR) As UInteger
            If fir Is Nothing Then Return ERRO_FIR_INVALIDO
            firbinario = New Type.FIR(fir.Modelo, fir.Carga)
            Return NBIO_OK
        End Function

        ''' <summary>
        ''' The largo flag is ignored, so the same hexadecimal text comes back either way, unlike
        ''' the SDK, which changes its text encoding with that flag.
        ''' </summary>
        Public Function GetTextFIRFromHandle(fir As Type.HFIR, ByRef firtexto As Type.FIR_TEXTENCODE, largo As Boolean) As UInteger
            If fir Is Nothing Then Return ERRO_FIR_INVALIDO
            firtexto = New Type.FIR_TEXTENCODE With {.TextFIR = ParaTexto(fir.Modelo, fir.Carga)}
            Return NBIO_OK
        End Function

        Private Function LeitorAberto() As Boolean
            Return aberto AndAlso AmostraDigital.LeitorConectado()
        End Function

        Private Function LerModelo(timeout As Integer, ByRef modelo As Byte()) As UInteger
            If Not LeitorAberto() Then Return ERRO_LEITOR_DESCONECTADO
            Dim tempo As Integer = If(timeout > 0, timeout, CInt(configuracao.DefaultTimeout))
            Dim dedo As Byte() = AmostraDigital.AguardarDedo(tempo, Nothing)
            If dedo Is Nothing Then Return If(AmostraDigital.LeitorConectado(), ERRO_TENTE_NOVAMENTE, ERRO_LEITOR_DESCONECTADO)
            modelo = AmostraDigital.Modelo(dedo)
            Return NBIO_OK
        End Function

        Friend Shared Function ParaTexto(modelo As Byte(), carga As String) As String
            Dim texto As String = AmostraDigital.ParaHex(modelo)
            If Not String.IsNullOrEmpty(carga) Then texto &= "-" & AmostraDigital.ParaHex(Encoding.UTF8.GetBytes(carga))
            Return texto
        End Function

        ''' <summary>
        ''' The template of a text FIR, or Nothing when the text is not one.
        ''' </summary>
        Friend Shared Function ModeloDoTexto(texto As String) As Byte()
            If texto Is Nothing Then Return Nothing
            Dim partes As String() = texto.Trim().Split("-"c)
            If partes.Length > 2 Then Return Nothing
            If partes.Length = 2 AndAlso AmostraDigital.DeHex(partes(1)) Is Nothing Then Return Nothing
            Dim modelo As Byte() = AmostraDigital.DeHex(partes(0))
            If modelo Is Nothing OrElse modelo.Length <> 32 Then Return Nothing
            Return modelo
        End Function

        Public NotInheritable Class [Error]

            Private Sub New()
            End Sub

            Public Shared Function GetErrorDescription(codigo As UInteger) As String
                Select Case codigo
                    Case NBIO_OK : Return "Sem erro"
                    Case ERRO_LEITOR_DESCONECTADO : Return "Leitor não conectado ou não aberto"
                    Case ERRO_FIR_INVALIDO : Return "Impressão digital (FIR) inválida"
                    Case ERRO_ARQUIVO : Return "Falha ao ler ou gravar o arquivo da base de impressões"
                    Case ERRO_BASE_NAO_ENCONTRADA : Return "Arquivo da base de impressões não encontrado"
                    Case ERRO_TENTE_NOVAMENTE : Return "Nenhum dedo no leitor dentro do tempo: tente novamente"
                    Case ERRO_NAO_LOCALIZADO : Return "Impressão digital não localizada"
                    Case Else : Return "Erro desconhecido (" & codigo & ")"
                End Select
            End Function

        End Class

        Public NotInheritable Class Type

            Private Sub New()
            End Sub

            Public NotInheritable Class DEVICE_ID
                Private Sub New()
                End Sub

                Public Const AUTO As Short = 255
            End Class

            Public Enum WINDOW_STYLE
                INVISIBLE
            End Enum

            Public Class WINDOW_OPTION
                Public WindowStyle As WINDOW_STYLE
            End Class

            Public Class DEVICE_INFO_0
            End Class

            Public Class VERSION
            End Class

            Public Class INIT_INFO_0
                Public EnrollImageQuality As UInteger
                Public VerifyImageQuality As UInteger
                Public DefaultTimeout As UInteger
                Public SecurityLevel As UInteger

                Friend Function Copia() As INIT_INFO_0
                    Return DirectCast(MemberwiseClone(), INIT_INFO_0)
                End Function
            End Class

            Public Class FIR_PAYLOAD
                Public Data As String
            End Class

            ''' <summary>
            ''' A FIR held by the SDK: the template and the payload enrolled with it.
            ''' </summary>
            Public Class HFIR
                Friend ReadOnly Modelo As Byte()
                Friend ReadOnly Carga As String

                Friend Sub New(modelo As Byte(), carga As String)
                    Me.Modelo = modelo
                    Me.Carga = carga
                End Sub
            End Class

            Public Class FIR
                Friend ReadOnly Modelo As Byte()
                Friend ReadOnly Carga As String

                Friend Sub New(modelo As Byte(), carga As String)
                    Me.Modelo = modelo
                    Me.Carga = carga
                End Sub
            End Class

            Public Class FIR_TEXTENCODE
                Public TextFIR As String
            End Class

        End Class

        ''' <summary>
        ''' The search engine: entries of user ID, finger and sample with their template, kept in
        ''' memory and in a file of tab-separated lines.
        ''' </summary>
        Public Class IndexSearch

            Private ReadOnly entradas As New List(Of Entrada)

            Private Class Entrada
                Public Info As FP_INFO
                Public Modelo As Byte()
            End Class

            Public Structure FP_INFO
                Public ID As UInteger
                Public FingerID As Byte
                Public SampleNumber As Byte
            End Structure

            Public Class CALLBACK_INFO_0
            End Class

            Public Class CALLBACK_PARAM_0
            End Class

            ''' <summary>
            ''' The API object passed in is neither kept nor used.
            ''' </summary>
            Public Sub New(api As NBioAPI)
            End Sub

            Public Function InitEngine() As UInteger
                entradas.Clear()
                Return NBIO_OK
            End Function

            Public Function ClearDB() As UInteger
                entradas.Clear()
                Return NBIO_OK
            End Function

            Public Function AddFIR(fir As Type.HFIR, id As UInteger, ByRef informacoes As FP_INFO()) As UInteger
                If fir Is Nothing Then Return ERRO_FIR_INVALIDO
                informacoes = Adicionar(fir.Modelo, id)
                Return NBIO_OK
            End Function

            Public Function AddFIR(fir As Type.FIR_TEXTENCODE, id As UInteger, ByRef informacoes As FP_INFO()) As UInteger
                Dim modelo As Byte() = If(fir Is Nothing, Nothing, ModeloDoTexto(fir.TextFIR))
                If modelo Is Nothing Then Return ERRO_FIR_INVALIDO
                informacoes = Adicionar(modelo, id)
                Return NBIO_OK
            End Function

            ''' <summary>
            ''' A FIR made here holds one finger, stored as finger 0, sample 0.
            ''' </summary>
            Private Function Adicionar(modelo As Byte(), id As UInteger) As FP_INFO()
                Dim entrada As New Entrada With {.Info = New FP_INFO With {.ID = id}, .Modelo = modelo}
                entradas.Add(entrada)
                Return New FP_INFO() {entrada.Info}
            End Function

            Public Function RemoveData(id As UInteger, dedo As Byte, amostra As Byte) As UInteger
                Dim removidas As Integer = entradas.RemoveAll(Function(x) x.Info.ID = id AndAlso x.Info.FingerID = dedo AndAlso x.Info.SampleNumber = amostra)
                Return If(removidas > 0, NBIO_OK, ERRO_NAO_LOCALIZADO)
            End Function

            ''' <summary>
            ''' The first entry whose template equals the FIR's; with none, informacao is left with ID 0.
            ''' </summary>
            Public Function IdentifyData(fir As Type.HFIR, nivelseguranca As UInteger, ByRef informacao As FP_INFO, retorno As CALLBACK_INFO_0) As UInteger
                informacao = New FP_INFO
                If fir Is Nothing Then Return ERRO_FIR_INVALIDO
                For Each entrada As Entrada In entradas
                    If AmostraDigital.MesmoModelo(entrada.Modelo, fir.Modelo) Then
                        informacao = entrada.Info
                        Return NBIO_OK
                    End If
                Next
                Return ERRO_NAO_LOCALIZADO
            End Function

            Public Function SaveDBToFile(arquivo As String) As UInteger
                Dim linhas As New List(Of String)
                For Each entrada As Entrada In entradas
                    linhas.Add(entrada.Info.ID & vbTab & entrada.Info.FingerID & vbTab & entrada.Info.SampleNumber & vbTab & AmostraDigital.ParaHex(entrada.Modelo))
                Next
                Try
                    File.WriteAllLines(arquivo, linhas)
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                    Return ERRO_ARQUIVO
                End Try
                Return NBIO_OK
            End Function

            ''' <summary>
            ''' Replaces the entries with the file's; a file that can't be read leaves them as they were.
            ''' </summary>
            Public Function LoadDBFromFile(arquivo As String) As UInteger
                If Not File.Exists(arquivo) Then Return ERRO_BASE_NAO_ENCONTRADA
                Dim lidas As New List(Of Entrada)
                Try
                    For Each linha As String In File.ReadAllLines(arquivo)
                        If linha.Trim() = "" Then Continue For
                        Dim campos As String() = linha.Split(ControlChars.Tab)
                        If campos.Length <> 4 Then Return ERRO_ARQUIVO
                        Dim modelo As Byte() = AmostraDigital.DeHex(campos(3))
                        Dim info As FP_INFO
                        If modelo Is Nothing OrElse Not UInteger.TryParse(campos(0), info.ID) OrElse
                           Not Byte.TryParse(campos(1), info.FingerID) OrElse Not Byte.TryParse(campos(2), info.SampleNumber) Then Return ERRO_ARQUIVO
                        lidas.Add(New Entrada With {.Info = info, .Modelo = modelo})
                    Next
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                    Return ERRO_ARQUIVO
                End Try
                entradas.Clear()
                entradas.AddRange(lidas)
                Return NBIO_OK
            End Function

        End Class

    End Class

End Namespace
