' Stand-in for Control iD's iDBio SDK (ControliD.CIDBio), a device library that no registry serves.
' The reader is present while FINGERPRINT_SAMPLE is set and its finger is the file it names (see
' AmostraDigital.vb). The reader's memory of templates by ID and its parameters are one for every
' CIDBio, as on the one device. A template's text is "SUNSU" and the template in hexadecimal: the
' callers send only texts holding "SUNSU" to this reader.
Imports System.Threading

Namespace ControliD

    ''' <summary>
    ''' The codes this stand-in answers with: 0 is success and failures are negative.
    ''' </summary>
    Public Enum RetCode
        SUCCESS = 0
        ERROR_NO_DEVICE = -1
        ERROR_TIMEOUT = -2
        ERROR_CANCELED = -3
        ERROR_NOT_FOUND = -4
        ERROR_INVALID_TEMPLATE = -5
        ERROR_DUPLICATE = -9
    End Enum

    Public Enum ConfigParam
        CFG_USE_ASYNC
    End Enum

    Public Enum YesNo
        YES = 1
    End Enum

    Public Class CIDBio

        Private Const MARCA As String = "SUNSU"
        ' Parameter 4: "0" lets one finger stand under two IDs, anything else refuses it.
        Private Const PARAMETRO_BLOQUEIA_REPETIDA As Integer = 4
        Private Const TEMPO_CAPTURA As Integer = 10000

        Private Shared ReadOnly trava As New Object
        Private Shared ReadOnly modelos As New SortedDictionary(Of Long, Byte())
        Private Shared ReadOnly parametros As New Dictionary(Of Integer, String)
        ' Each CancelCapture or Terminate moves this on, and a capture that sees it move stops.
        Private Shared cancelamentos As Integer

        Public Shared Function GetErrorMessage(codigo As RetCode) As String
            Select Case codigo
                Case RetCode.SUCCESS : Return "Sucesso"
                Case RetCode.ERROR_NO_DEVICE : Return "Leitor não conectado"
                Case RetCode.ERROR_TIMEOUT : Return "Nenhum dedo no leitor dentro do tempo"
                Case RetCode.ERROR_CANCELED : Return "Captura cancelada"
                Case RetCode.ERROR_NOT_FOUND : Return "Impressão digital não encontrada"
                Case RetCode.ERROR_INVALID_TEMPLATE : Return "Template inválido"
                Case RetCode.ERROR_DUPLICATE : Return "Impressão digital já cadastrada em outro ID"
                Case Else : Return "Erro desconhecido (" & CInt(codigo) & ")"
            End Select
        End Function

        ''' <summary>
        ''' Ends the session with the reader: captures under way stop.
        ''' </summary>
        Public Shared Function Terminate() As RetCode
            Interlocked.Increment(cancelamentos)
            Return RetCode.SUCCESS
        End Function

        Public Function CancelCapture() As RetCode
            Interlocked.Increment(cancelamentos)
            Return RetCode.SUCCESS
        End Function

        Public Function GetDeviceInfo(ByRef versao As String, ByRef serie As String, ByRef modelo As String) As RetCode
            If Not AmostraDigital.LeitorConectado() Then Return RetCode.ERROR_NO_DEVICE
            versao = "simulado"
            serie = AmostraDigital.CaminhoAmostra()
            modelo = "iDBio (FINGERPRINT_SAMPLE)"
            Return RetCode.SUCCESS
        End Function

        Public Function SetParameter(parametro As ConfigParam, valor As String) As RetCode
            If Not AmostraDigital.LeitorConectado() Then Return RetCode.ERROR_NO_DEVICE
            SyncLock trava
                parametros(CInt(parametro)) = valor
            End SyncLock
            Return RetCode.SUCCESS
        End Function

        Public Function DeleteAllTemplates() As RetCode
            If Not AmostraDigital.LeitorConectado() Then Return RetCode.ERROR_NO_DEVICE
            SyncLock trava
                modelos.Clear()
            End SyncLock
            Return RetCode.SUCCESS
        End Function

        Public Function SaveTemplate(id As Long, template As String) As RetCode
            If Not AmostraDigital.LeitorConectado() Then Return RetCode.ERROR_NO_DEVICE
            Dim modelo As Byte() = Nothing
            If template IsNot Nothing AndAlso template.StartsWith(MARCA) Then modelo = AmostraDigital.DeHex(template.Substring(MARCA.Length))
            If modelo Is Nothing Then Return RetCode.ERROR_INVALID_TEMPLATE
            Return Gravar(id, modelo)
        End Function

        Public Function GetTemplate(id As Long, ByRef template As String) As RetCode
            If Not AmostraDigital.LeitorConectado() Then Return RetCode.ERROR_NO_DEVICE
            SyncLock trava
                If Not modelos.ContainsKey(id) Then Return RetCode.ERROR_NOT_FOUND
                template = MARCA & AmostraDigital.ParaHex(modelos(id))
            End SyncLock
            Return RetCode.SUCCESS
        End Function

        Public Function GetTemplateIDs(ByRef ids As Long()) As RetCode
            If Not AmostraDigital.LeitorConectado() Then Return RetCode.ERROR_NO_DEVICE
            SyncLock trava
                ids = modelos.Keys.ToArray()
            End SyncLock
            Return RetCode.SUCCESS
        End Function

        ''' <summary>
        ''' The finger as a grey image, one byte a pixel, row after row.
        ''' </summary>
        Public Function CaptureImage(ByRef imagem As Byte(), ByRef largura As UInteger, ByRef altura As UInteger) As RetCode
            Dim dedo As Byte() = Nothing
            Dim retorno As RetCode = Capturar(dedo)
            If retorno <> RetCode.SUCCESS Then Return retorno
            Dim l, a As Integer
            imagem = AmostraDigital.ImagemDoDedo(dedo, l, a)
            largura = CUInt(l)
            altura = CUInt(a)
            Return RetCode.SUCCESS
        End Function

        ''' <summary>
        ''' Reads the finger once and keeps its template under id.
        ''' </summary>
        Public Function CaptureAndEnroll(id As Long) As RetCode
            Dim dedo As Byte() = Nothing
            Dim retorno As RetCode = Capturar(dedo)
            If retorno <> RetCode.SUCCESS Then Return retorno
            Return Gravar(id, AmostraDigital.Modelo(dedo))
        End Function

        ''' <summary>
        ''' Reads the finger and gives the ID whose template equals it. The templates are compared
        ''' for equality, so score and quality are not measured and stay 0.
        ''' </summary>
        Public Function CaptureAndIdentify(ByRef id As Long, ByRef pontuacao As Integer, ByRef qualidade As Integer) As RetCode
            Dim dedo As Byte() = Nothing
            Dim retorno As RetCode = Capturar(dedo)
            If retorno <> RetCode.SUCCESS Then Return retorno
            Dim encontrado As Long? = Procurar(AmostraDigital.Modelo(dedo), Nothing)
            If Not encontrado.HasValue Then Return RetCode.ERROR_NOT_FOUND
            id = encontrado.Value
            pontuacao = 0
            qualidade = 0
            Return RetCode.SUCCESS
        End Function

        Private Function Capturar(ByRef dedo As Byte()) As RetCode
            If Not AmostraDigital.LeitorConectado() Then Return RetCode.ERROR_NO_DEVICE
            Dim inicio As Integer = Thread.VolatileRead(cancelamentos)
            Dim cancelada As Func(Of Boolean) = Function() Thread.VolatileRead(cancelamentos) <> inicio
            dedo = AmostraDigital.AguardarDedo(TEMPO_CAPTURA, cancelada)
            If dedo IsNot Nothing Then Return RetCode.SUCCESS
            If Not AmostraDigital.LeitorConectado() Then Return RetCode.ERROR_NO_DEVICE
            Return If(cancelada(), RetCode.ERROR_CANCELED, RetCode.ERROR_TIMEOUT)
        End Function

        Private Function Gravar(id As Long, modelo As Byte()) As RetCode
            SyncLock trava
                Dim bloqueia As Boolean = Not parametros.ContainsKey(PARAMETRO_BLOQUEIA_REPETIDA) OrElse parametros(PARAMETRO_BLOQUEIA_REPETIDA) <> "0"
                If bloqueia AndAlso Procurar(modelo, id).HasValue Then Return RetCode.ERROR_DUPLICATE
                modelos(id) = modelo
            End SyncLock
            Return RetCode.SUCCESS
        End Function

        ''' <summary>
        ''' The first ID, other than exceto, whose template equals modelo.
        ''' </summary>
        Private Function Procurar(modelo As Byte(), exceto As Long?) As Long?
            SyncLock trava
                For Each par As KeyValuePair(Of Long, Byte()) In modelos
                    If (Not exceto.HasValue OrElse par.Key <> exceto.Value) AndAlso AmostraDigital.MesmoModelo(par.Value, modelo) Then Return par.Key
                Next
            End SyncLock
            Return Nothing
        End Function

    End Class

End Namespace
