' Runs the time-clock reception screen. It identifies an employee by fingerprint (NBioAPI,
' DPUruNet or CIDBio readers, chosen by the code in lblleitor), by a typed or scanned badge, or by
' a serial proximity card, and then records a punch. Load reads the options, picks the clock
' source, loads the flat employee list from the server or the offline store, and starts the
' selected reader. Every identification path ends in Funcionariolocalizado, which applies the
' wait, sector and active checks, writes through GravarPontoFuncionario or InserePontoOffline, and
' hands over to confirmamarcacaofuncionario for warnings, sound, e-mail, receipt and the session
' list. Timers and BackgroundWorkers drive the capture loops, while the flags ModoOffline,
' buscafinalizada and saidasolicitada and the tempolimpatela reset through limpatela decide when
' each reader is armed again.
Imports System.Drawing.Printing
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Web
Imports System.Xml
Imports System.Xml.XPath
Imports DPUruNet
Imports DPCtlUruNet
Imports ControliD
Imports NITGEN.SDK.NBioBSP
Imports NITGEN.SDK.NBioBSP.NBioAPI
Imports NITGEN.SDK.NBioBSP.NBioAPI.Type
Public Class RecepcaoBiometrica
    ''' <summary>
    ''' Sector names loaded by Carregalistasetores when option 85 is on. The NBioAPI template query
    ''' receives this list, and an empty list only raises a warning in the title.
    ''' </summary>
    Dim listasetorespermitidos As New List(Of String)
    Dim classebuscafuncionarios As New zalratec.Dadosfuncionarios
    ''' <summary>
    ''' While this is False, Backgroundleituranitgen_RunWorkerCompleted starts another capture. It
    ''' turns True after an identification, an IndexSearch error or the exit button.
    ''' Funcionariolocalizado sets it back to False when a mark is refused for the waiting time and
    ''' option 08 is off.
    ''' </summary>
    Public buscafinalizada As Boolean = False
    Dim classeinseridos As New zalratec.Dadosinseridos
    Dim classebuscaempresas As New zalratec.Dadosempresas
    Dim classebuscafotos As New zalratec.DadosFotos
    Dim classebuscacargapormes As New zalratec.Dadoscargapormes
    Dim classebuscahorarios As New zalratec.Dadoshorarios
    Dim t_envia As Thread
    Dim t_send As Thread
    ''' <summary>
    ''' Device ID kept after a successful OpenDevice in inicialeitornitgenmodoonline. That method
    ''' closes it first on the next call, so a reopen starts from a closed device.
    ''' </summary>
    Dim m_OpenedDeviceID As Short
    Private m_hNewFIR As NBioAPI.Type.HFIR
    Private m_textFIR As NBioAPI.Type.FIR_TEXTENCODE
    Private m_biFIR As NBioAPI.Type.FIR
    Public naolocalizado As Boolean = False
    Public permiteoffline As Boolean = True
    Public ultimoNSRmarcado As Integer = 0
    Private retornoproximidade As String
    ''' <summary>
    ''' DPUruNet reader picked by IniciaSensorDigitalPersona. identificationControl_OnIdentify
    ''' replaces it with the control's reader on success and disposes of it on failures other than a
    ''' wrong or undetected print.
    ''' </summary>
    Private CurrentReader As Reader
    Private _readers As ReaderCollection
    Private baseonline As Boolean = False
    Private Const DPFJ_PROBABILITY_ONE As Integer = &H7FFFFFFF
    Private WithEvents identificationControl As IdentificationControl
    ''' <summary>
    ''' Employee codes added in the same loop as their templates in Fmds. OnIdentify uses the
    ''' matched index directly as a position in this list, so the two must stay in step.
    ''' </summary>
    Private userIdList1 As New List(Of String)
    ''' <summary>
    ''' Marks made in this session, six entries per mark in the order confirmamarcacaofuncionario
    ''' appends them: NSR, HH:mm, dd/MM/yyyy, employee code and two blanks. The wait and duplicate
    ''' checks walk it with that six-entry stride, and Load clears it.
    ''' </summary>
    Public listahorariosinseridos As New List(Of String)
    Dim codigotmp As String = ""
    Dim listainseridostmp As New List(Of String)
    ''' <summary>
    ''' Flat employee list with one run of strings per employee. The helpers in this class walk it
    ''' 68 entries at a time, with the code at offset 0 and the schedule at offset 58. The
    ''' Relatorios functions pick single records out of it.
    ''' </summary>
    Dim listadadosfuncionariostmp As New List(Of String)
    Private utilizarhoradoservidor As Boolean = False
    Public modooculto As Boolean
    Dim IP As String
    Dim Local As String
    Dim contador As Integer = 0
    Dim exibeavisos As Boolean
    ''' <summary>
    ''' Schedule-per-month data for the current year. Load fills it only when online with visual
    ''' warnings on, and the late check reads the day's schedule code from it.
    ''' </summary>
    Dim listachcompletacargashorariastmp As New List(Of String)
    ''' <summary>
    ''' Schedule table the late check reads for the entry time (field 3) and the return time (field
    ''' 5) of a schedule code.
    ''' </summary>
    Dim listahorarioscompletatmp As New List(Of String)
    ''' <summary>
    ''' Minutes after the scheduled entry before a first mark of the day counts as late. Load
    ''' overwrites this with option 97, or with 1 when that option is blank or not numeric.
    ''' </summary>
    Dim toleranciaavisoatraso As Integer = 10
    ''' <summary>
    ''' Same kind of tolerance for the return mark, taken from option 133 with the same fallback to
    ''' 1.
    ''' </summary>
    Dim toleranciaavisoatrasoretorno As Integer = 5
    Public bioid As New ControliD.CIDBio
    Dim m_IndexSearch As NBioAPI.IndexSearch
    Dim m_NBioAPI As NBioAPI
    ''' <summary>
    ''' When True, tempohora starts the offline-mark upload once a day at horasincroniza, which is
    ''' kept as "HH:mm:ss" text. Load turns this off if that text is not a valid time.
    ''' </summary>
    Dim sincronizamarcacoes As Boolean = False
    Dim horasincroniza As String = "00:00:00"
    Dim notificaemailatraso As Boolean
    Dim listadadosempresastmp As List(Of String)
    ''' <summary>
    ''' Templates for the DPUruNet identification control. They are keyed by a loop position from
    ''' the loading code (1, 3, 5 ... online, 1, 2, 3 ... offline), not by employee code; the codes
    ''' live in userIdList1.
    ''' </summary>
    Private _fmds As New Dictionary(Of Short, Fmd)
    Public Property Fmds As Dictionary(Of Short, Fmd)
        Get
            Return _fmds
        End Get
        Set(value As Dictionary(Of Short, Fmd))
            _fmds = value
        End Set
    End Property
    ''' <summary>
    ''' Creates the NBioAPI instance and its IndexSearch engine up front. If the native library
    ''' fails to load, the main status bar points to the library utility, erroleitor is set, and the
    ''' form still opens.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Try
            m_NBioAPI = New NBioAPI()
            m_IndexSearch = New NBioAPI.IndexSearch(m_NBioAPI)
        Catch
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar Biblioteca do Leitor Biométrico Nitgen! Tente: Menu ferramentas>>Utilitários ...>>Ajustar Biblioteca do Leitor..."
            erroleitor = True
        End Try



    End Sub
    Private Sub RecepcaoBiometrica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Option 03 is read twice: as a flag that shows the badge frame, and as a number of
        ' seconds before the screen clears.
        Dim verificacrachaprevio = Configuracoes.Retorna_opcao_padrao("03", App_Path())
        Dim segundoslimpatela As String = Configuracoes.Retorna_opcaoint_padrao("03", App_Path())
        notificaemailatraso = Configuracoes.Retorna_opcao_padrao("209", App_Path())
        If notificaemailatraso = True Then
            listadadosempresastmp = classebuscaempresas.Retornadadosempresas("", tipobasedados, ConexaoClienteCrypt)
        End If
        sincronizamarcacoes = Configuracoes.Retorna_opcao_padrao("208", App_Path())
        horasincroniza = Configuracoes.Retorna_opcaotexto_padrao("132", App_Path())
        ' The option stores hours and minutes only, so "23:30" becomes "23:30:00", the form that
        ' tempohora compares against.
        horasincroniza = horasincroniza & ":00"
        If IsDate(horasincroniza) = False And sincronizamarcacoes = True Then
            FrmTelaPrincipal.StatusServidor.Text = "Horário de Sincronização inválido:" & horasincroniza
            sincronizamarcacoes = False
        End If
        modooculto = Configuracoes.Retorna_opcao_padrao("33", App_Path())
        saidasolicitada = False
        temporeinicio = 0
        exibeavisos = Configuracoes.Retorna_opcao_padrao("162", App_Path())
        lblajuste.Text = Configuracoes.Retorna_opcaotexto_padrao("77", App_Path())
        listahorariosinseridos.Clear()
        ' An empty or zero value falls back to 5 seconds, which becomes 5000 ms when the
        ' clear-timer interval is set below.
        If segundoslimpatela = "" Or segundoslimpatela = "0" Then segundoslimpatela = 5
        Dim dataehoraatual = New Object()
        dataehoraatual = Nothing
        utilizarhoradoservidor = Configuracoes.Retorna_opcao_padrao("11", App_Path())
        ' A reachable network clears ModoOffline, and only then can the server time be requested.
        ' dataehoraatual stays Nothing unless server time is asked for, and Nothing falls back to
        ' the local clock.
        If My.Computer.Network.IsAvailable Then
            ModoOffline = False
        End If
        If utilizarhoradoservidor = True And ModoOffline = False Then
            dataehoraatual = CarregaHoraServidor(Now())
        End If
        If IsNothing(dataehoraatual) = True Then
            dataehoraatual = Now
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Utilizando Horário do Servidor"
        End If

        ' lblhoraservidor holds the full date-and-time text and serves as the running clock.
        ' tempohora adds one second to it per tick, and lblhorario shows its HH:mm:ss part.
        lblhorario.Text = Format(CDate(dataehoraatual), "HH:mm:ss")
        lblhoraservidor.Text = dataehoraatual
        tempohora.Enabled = True
        DoEvents()
        framecodigodebarras.Visible = verificacrachaprevio
        If Configuracoes.Retorna_opcao_padrao("04", App_Path()) = True Then
            txtcodigodebarras.PasswordChar = "*"c
        Else
            txtcodigodebarras.PasswordChar = Chr(0)
        End If

        ' The seconds become milliseconds, so "8" gives an interval of 8000.
        tempolimpatela.Interval = Convert.ToInt16(segundoslimpatela) * 1000
        lblleitor.Text = Configuracoes.Retorna_opcaoint_padrao("02", App_Path())
        FrmTelaPrincipal.StatusServidor.Text = "Carregando dados..."
        DoEvents()
        ' This runs before the employee source is chosen, so an empty offline store is filled
        ' first.
        verificasepossuibasseoffline()
        If ModoOffline = False Then
            listadadosfuncionariostmp = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)
            FrmTelaPrincipal.StatusServidor.Text = "Recepção de Funcionários Inicializada com Sucesso!"
            ' A positive highest offline code means marks are waiting in the offline store, so the
            ' upload worker starts at once.
            Dim dadoinseridooffline As New CarbonOffline.DadosInseridosOffline()
            Dim maiorcodigoofine = dadoinseridooffline.RetornaMaiorcodigoCadastradoinseridosOffline(ConexaoClienteCNPJ)
            If maiorcodigoofine > 0 Then
                BackgroundPontoOffline.RunWorkerAsync()
            End If
        Else
            listadadosfuncionariostmp = FuncoesPrincipais.Classebuscaoffline.Retornadadosfuncionarios("", False, True, ConexaoClienteCNPJ)
            FrmTelaPrincipal.StatusServidor.Text = "Recepção de Funcionários Inicializada em MODO OFFLINE!"

        End If
        ' lblleitor selects the input: 0 for badge only, 1 for NBioAPI, 2 for DPUruNet, 3 for
        ' CIDBio. A reader that fails to start resets it to 0, which keeps the reader-specific
        ' branches elsewhere from running.
        Select Case lblleitor.Text
            Case "0"
                framecodigodebarras.Visible = True
                CmdDetectaSensor.Visible = True
            Case "1"
                lblstatus.Text = "Iniciando Leitor Biométrico Nitgen..."
                ' The order matters. The device is opened, the IndexSearch cache is built from the
                ' templates, and then the capture worker starts and the watchdog timer
                ' tempoverificaleitor is armed to restart that worker whenever it is idle.
                If inicialeitornitgenmodoonline() = True Then
                    lblstatus.Text = "Coloque o Dedo no Leitor Biométrico"
                    gerarlistavirtualimpressoesnitgen()
                    Backgroundleituranitgen.RunWorkerAsync()
                    tempoverificaleitor.Start()
                Else
                    lblleitor.Text = 0
                    lblstatus.Text = "Leitor Biométrico Desconectado!"
                End If
                framebiometrico.Visible = True
                CmdDetectaSensor.Visible = False
            Case "2"
                FrmTelaPrincipal.StatusServidor.Text = "Iniciando Sensor Digital Persona"
                ' Online, templates come from the server and a copy is written to the local XML
                ' base. Offline, they are read back from that XML. Identification starts only when
                ' at least one template was loaded.
                If ModoOffline = False Then
                    If Carregabaseimpressoesdigitalpersona() = False Then
                        lblstatus.Text = "Favor Cadastrar Digital!"
                    Else
                        IniciaSensorDigitalPersona()
                        lblstatus.Text = "Coloque o Dedo no Sensor!"
                        Identificaimpressaodigitalpersona()
                    End If
                ElseIf Carregabaseimpressoesdigitalpersonaoffline() = False Then
                    lblstatus.Text = "Favor Cadastrar Digital!"
                Else
                    IniciaSensorDigitalPersona()
                    lblstatus.Text = "Coloque o Dedo no Sensor!"
                    Identificaimpressaodigitalpersona()
                End If
                CmdDetectaSensor.Visible = False
            Case 3
                lblstatus.Text = "Iniciando Leitor Biométrico IDBio Control ID..."
                If IniciaSensorBioID() = True Then
                    framebiometrico.Visible = True
                    FrmTelaPrincipal.StatusServidor.Text = "Leitor IDBio Iniciado com Sucesso!"
                    lblstatus.Text = "Coloque o dedo no leitor"
                    temporeiniciaBIOID.Start()
                Else
                    lblleitor.Text = 0
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Inicializar Leitor Biométrico "
                    lblstatus.Text = "Leitor Biométrico DESCONECTADO!"
                    Console.Write(FrmTelaPrincipal.StatusServidor.Text)
                End If
                CmdDetectaSensor.Visible = False
        End Select
        ' The badge box keeps its designer length unless option 25 asks for more than 13
        ' characters.
        Dim qtdcaracterescracha As Integer = Configuracoes.Retorna_opcaoint_padrao("25", App_Path())
        If qtdcaracterescracha > 13 Then txtcodigodebarras.MaxLength = qtdcaracterescracha
        If ModoOffline = False Then
            CarregaIPLocaleInternet()
        Else
            LblIP.Text = "MODO OFFLINE ATIVO"
        End If

        ' Late warnings need the schedule tables, so the tables and tolerances are loaded only
        ' when online with option 162 on.
        If ModoOffline = False AndAlso exibeavisos = True Then
            IniciaCarbonCarregando(CarbonCarregando1, "Carregando informações para avisos visuais...", Height, Width)
            DoEvents()

            '-----------------VERIFICA SE HÁ TOLERANCIA COLETA - DE ATRASO
            listahorarioscompletatmp = classebuscahorarios.Retornadadoshorarios("", tipobasedados, ConexaoClienteCrypt, False)
            Dim toleranciaavisoatraso_ As String = Configuracoes.Retorna_opcaotexto_padrao("97", App_Path())
            ' A blank or non-numeric option gives a tolerance of 1 minute. Int drops any fraction
            ' from a numeric value.
            If toleranciaavisoatraso_ = ("") Or Not IsNumeric(toleranciaavisoatraso_) Then
                toleranciaavisoatraso = 1
            Else
                toleranciaavisoatraso = Int(toleranciaavisoatraso_)
            End If
            toleranciaavisoatraso_ = Configuracoes.Retorna_opcaotexto_padrao("133", App_Path())
            If toleranciaavisoatraso_ = ("") Or Not IsNumeric(toleranciaavisoatraso_) Then
                toleranciaavisoatrasoretorno = 1
            Else
                toleranciaavisoatrasoretorno = Int(toleranciaavisoatraso_)
            End If
            '----------------------------------------------------

            'Verifica se há escala horária
            classebuscacargapormes.RetornadadoscargapormesAnual(Now().Year, listachcompletacargashorariastmp, tipobasedados, ConexaoClienteCrypt)
            Me.CarbonCarregando1.Visible = False
        End If
        ' Option 138 turns on the serial proximity reader. Its worker starts here and is restarted
        ' by limpatela after each screen reset.
        If Configuracoes.Retorna_opcao_padrao("138", App_Path()) = True Then
            chkproximidade.Checked = True
            Iniciaprocedimentosensorproximidade()
            Me.Picproximidade.Visible = True
        Else
            Me.Picproximidade.Visible = False
            chkproximidade.Checked = False
        End If

        Me.Text = "Carbon System " + Chr(174) + " " & nomeaplicativo & " - Versão: " & FrmSobre.lblversao.Text & " - Cliente (" & ConexaoClienteCNPJ & ")"
    End Sub

    ''' <summary>
    ''' Prepares the CIDBio device. All stored templates are deleted, parameter 4 is set, and then
    ''' the employee templates are saved again, so the device holds only what this load saves. A
    ''' negative device return counts as failure.
    ''' </summary>
    Public Function IniciaSensorBioID() As Boolean

        If bioid.DeleteAllTemplates() < 0 Then
            Return False
        End If

        SaveConfig(CType(4, ControliD.ConfigParam), 0)  '0=sem bloqueio, 1=bloqueia identificação com uma mesma impressão digital

        If CarregaImpressoesIDBIO() = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Builds code/template pairs from the flat employee list. Each pass takes the entry at aa and
    ''' the one 67 positions later, and the manual increment plus Step 67 moves aa on by 68. With
    ''' 136 entries the passes read positions 0 and 67, then 68 and 135.
    ''' </summary>
    Private Function Retornalistaimpressoesnalistafuncionarios(listadadosfuncionariostmp As List(Of String)) As List(Of String)
        Dim listatmp As New List(Of String)
        For aa = 0 To listadadosfuncionariostmp.Count - 1 Step 67
            listatmp.Add(listadadosfuncionariostmp.Item(aa))
            listatmp.Add(listadadosfuncionariostmp.Item(aa + 67)) 'impressões digitais estão em duas colunas
            aa = aa + 1
        Next
        Return listatmp
    End Function

    Public Function CarregaImpressoesIDBIO() As Boolean
        Dim listatmp As New List(Of String)
        ' With option 85 on, the sector list is loaded only to warn when it is empty. The pairs
        ' below come from the whole employee list.
        If Configuracoes.Retorna_opcao_padrao("85", App_Path()) = True Then
            Carregalistasetores(listasetorespermitidos)
            If listasetorespermitidos.Count = 0 Then
                Me.Text = "ERRO: Função FILTRAR POR SETOR habilitada, porém não foram selecionados setores permitidos!"
            End If
        End If
        listatmp = Retornalistaimpressoesnalistafuncionarios(listadadosfuncionariostmp)
        If listatmp.Count = 0 Then
            Me.Text = "ERRO: Leitor IDBio Habilitado! Porém NÃO HÁ IMPRESSÕES DIGITAIS cadastradas."
            Return False
        End If

        ' Pairs are read two at a time, and only templates containing the "SUNSU" marker are sent.
        ' A negative SaveTemplate result stops the load with False, while an exception only sets
        ' the title and the loop continues.
        For a = 0 To listatmp.Count - 1 Step 2
            Dim codcadastrado = listatmp(a)
            Dim bioimpressao = listatmp(a + 1)
            If InStr(bioimpressao, "SUNSU") > 0 And bioimpressao.Trim <> "" Then
                Try

                    'Grava nova impressao
                    Dim retorno = bioid.SaveTemplate(codcadastrado, bioimpressao)
                    If retorno < 0 Then
                        Me.Text = "ERRO: Erro ao Gerar Lista de Impressões IDBio..." & retorno & " Códigolido: " & codcadastrado
                        Return False
                    End If
                Catch ex As Exception

                    Me.Text = "ERRO:" & Err.Description
                End Try
            End If

        Next
        Return True

    End Function

    Private Sub SaveConfig(param As ConfigParam, value As String)
        bioid.SetParameter(param, value)
    End Sub
    ''' <summary>
    ''' Closes whatever m_OpenedDeviceID holds, then opens the AUTO device. Only a zero result
    ''' updates the stored ID and returns True.
    ''' </summary>
    Private Function inicialeitornitgenmodoonline() As Boolean
        ' Open NITGEN fingerprint scanner device
        Dim retorno As UInteger
        Dim m_OpenedDeviceID_tmp As Short = NBioAPI.Type.DEVICE_ID.AUTO
        m_NBioAPI.CloseDevice(m_OpenedDeviceID)

        retorno = m_NBioAPI.OpenDevice(m_OpenedDeviceID_tmp)
        If CInt(retorno.ToString) = 0 Then
            m_OpenedDeviceID = m_OpenedDeviceID_tmp
            FrmTelaPrincipal.StatusServidor.Text = "Leitor Nitgen Modo Online Iniciado com Sucesso!"
            Return True
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Inicializar Leitor Biométrico " & retorno
            Return False
        End If


    End Function
    ''' <summary>
    ''' Fills the NBioAPI IndexSearch cache. It fetches active templates online with the option 85
    ''' sector filter, falls back to the offline store when that gives nothing, adds each usable
    ''' template under its numeric employee code, and saves the cache to disk.
    ''' </summary>
    Private Sub gerarlistavirtualimpressoesnitgen()
        Dim dRetVal As UInteger
        Dim fpInfo As NBioAPI.IndexSearch.FP_INFO() = Nothing
        Dim listtmp As New ListView
        Dim considerafiltroporsetor = Configuracoes.Retorna_opcao_padrao("85", App_Path())
        If considerafiltroporsetor = True Then
            Carregalistasetores(listasetorespermitidos)
            If listasetorespermitidos.Count = 0 Then
                Me.Text = "ERRO: Função FILTRAR POR SETOR habilitada, porém não foram selecionados setores permitidos!"
            End If
        End If
        Dim listatmp As New List(Of String)
        If ModoOffline = False Then
            listatmp = classebuscafuncionarios.RetornalistaimpressoesativasFuncionarios("", listasetorespermitidos, considerafiltroporsetor, tipobasedados, ConexaoClienteCrypt)
        End If
        ' Nothing or an empty online result, including every offline start, falls through to the
        ' offline store.
        If IsNothing(listatmp) = True OrElse listatmp.Count = 0 Then
            listatmp = FuncoesPrincipais.Classebuscaoffline.RetornalistaimpressoesativasFuncionarios("", listasetorespermitidos, considerafiltroporsetor, tipobasedados, ConexaoClienteCNPJ)
        End If
        Dim retornoinicio As UInteger
        If Not IsNothing(listatmp) Then
            ' The source list alternates code and template text, so each ListView row gets the
            ' code as its text and the template as subitem 1.
            For a = 0 To listatmp.Count - 1 Step 2
                Dim item As New ListViewItem
                item.Text = listatmp(a)
                item.SubItems.Add(listatmp.Item(a + 1))
                listtmp.Items.Add(item)
            Next
        End If

        ' Initialize the IndexSearch Engine.
        retornoinicio = m_IndexSearch.InitEngine()
        ' An engine start failure is shown and marks the search as finished, but the loop below
        ' still runs.
        If CInt(retornoinicio.ToString()) <> 0 Then
            DisplayErrorMsg(retornoinicio)
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Gerar Lista de Impressões Online..." & retornoinicio
            buscafinalizada = True
        End If
        ' Store the fingerprint data retrieved from the listview.
        ' Store the fingerprint data to the IndexSearch Engine fo use.
        For i As Integer = 0 To listtmp.Items.Count - 1
            Dim item As New ListViewItem()
            item = listtmp.Items(i)
            ' Templates carrying "<Bytes>" or "SUNSU", the markers the DPUruNet and CIDBio loaders
            ' require, are kept out of the NBioAPI cache.
            If InStr(item.SubItems(1).Text, "<Bytes>") = 0 And
               InStr(item.SubItems(1).Text, "SUNSU") = 0 Then
                Try
                    Dim textFIR As New FIR_TEXTENCODE()
                    textFIR.TextFIR = item.SubItems(1).Text
                    ' A code that is not a valid unsigned number throws here. The catch shows the
                    ' message and the next row is tried.
                    Dim userID As UInteger = CUInt(item.Text)
                    ' This function will save the fingerprint data to the IndexSearch Engine cache.
                    dRetVal = m_IndexSearch.AddFIR(textFIR, userID, fpInfo)
                    If CInt(dRetVal.ToString()) <> 0 Then

                        FrmTelaPrincipal.StatusServidor.Text = "Erro ao Gerar Lista de Impressões Online..." & dRetVal
                        buscafinalizada = True
                    End If

                Catch ex As Exception
                    FrmTelaPrincipal.StatusServidor.Text = Err.Description
                End Try
            End If

        Next i
        ' Save the data to the cache file.
        salvaimpressaobancodedadoslocal()
    End Sub
    ''' <summary>
    ''' Writes the IndexSearch cache to basenitgenfuncionarios.ISDB in the application folder and a
    ''' matching FID text file from the rows of listSearchDB, then rotates copies as described
    ''' below. It returns False as soon as the cache save fails.
    ''' </summary>
    Public Function salvaimpressaobancodedadoslocal() As Boolean
        DoEvents()
        Dim dRetVal As UInteger = Convert.ToUInt32(0)
        Dim dbFilePath As String = ""
        Dim dbFilePath2 As String = ""
        Dim diretorioatual As String = App_Path()
        dbFilePath = App_Path()
        If Mid(dbFilePath, Len(dbFilePath) - 1, 1) <> "\" Then
            dbFilePath &= "\"
        End If
        diretorioatual = dbFilePath
        dbFilePath2 = diretorioatual & "basenitgenfuncionarios.ISDB"
        dbFilePath = diretorioatual & "basenitgenfuncionarios.ISDB"
        dRetVal = m_IndexSearch.SaveDBToFile(dbFilePath)
        If CInt(dRetVal.ToString()) <> 0 Then
            DisplayErrorMsg(dRetVal)
            Return False
        End If

        ' Save the data ralated to the ID corresponding to the stored fingerprint data to the
        ' file for ID Search DB (FID)
        dbFilePath = Path.ChangeExtension(dbFilePath, "FID")
        Dim fs1_ As New FileStream(dbFilePath, FileMode.Create)
        Dim sw As New StreamWriter(fs1_)
        ' Each FID line is the row text and subitems 1 and 2, separated by tabs.
        For aa As Integer = 0 To listSearchDB.Items.Count - 1
            sw.WriteLine(listSearchDB.Items(aa).Text & vbTab & listSearchDB.Items(aa).SubItems(1).Text & vbTab & listSearchDB.Items(aa).SubItems(2).Text)
        Next
        sw.Close()
        fs1_.Close()
        Dim basefid1 As String = dbFilePath

        '- renomeia arquivos para manter integridade e backup para último arquivo encontrado-
        dbFilePath = diretorioatual & "basenitgenfuncionarios.ISDB"
        dbFilePath2 = diretorioatual & "basenitgenfuncionariostmp.ISDB"
        ' The former tmp file is copied to a ".tmp" backup and the new file is then copied onto
        ' the tmp name, keeping the source. The same step then runs for the FID pair. It only happens
        ' when both files already exist, so the first save leaves the new files under the plain
        ' names.
        If ArquivoExiste(dbFilePath) = True And ArquivoExiste(dbFilePath2) = True Then
            File.Copy(dbFilePath2, dbFilePath & ".tmp", True)
            File.Copy(dbFilePath, dbFilePath2, True)

            dbFilePath = Path.ChangeExtension(dbFilePath, "FID")
            dbFilePath2 = Path.ChangeExtension(dbFilePath2, "FID")

            File.Copy(dbFilePath2, dbFilePath & ".tmp", True)
            File.Copy(dbFilePath, dbFilePath2, True)
            '----------------------------------------------------------------------------
        End If


        ' After the rotation branch this is the FID path; without rotation, dbFilePath is still
        ' the ISDB path. The result is True when the first FID file and this file both exist.
        Dim basefid2 As String = dbFilePath


        If ArquivoExiste(basefid1) = True And ArquivoExiste(basefid2) = True Then
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Starts the serial read on a BackgroundWorker. The card code arrives in
    ''' proximidadesegundoplano_RunWorkerCompleted.
    ''' </summary>
    Public Sub Iniciaprocedimentosensorproximidade()
        FrmTelaPrincipal.StatusServidor.Text = "Aproxime o Cartão ao Sensor..."
        proximidadesegundoplano.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' An empty offline employee store is refreshed and reloaded before the form picks its employee
    ''' source. The loading panel is hidden in every case.
    ''' </summary>
    Private Sub verificasepossuibasseoffline()
        Dim dadosbasefuncionariosoffline As New CarbonOffline.DadosLocalDBLite
        Dim lista As New List(Of String)
        lista = dadosbasefuncionariosoffline.Retornadadosfuncionarios("", False, False, ConexaoClienteCNPJ)
        If lista.Count = 0 Then
            AtualizarUsuariosOffline()
            If CarregaDadosFuncionariosOffline(ConexaoClienteCNPJ, CarbonCarregando1, Height, Width) = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Atualização da Base Offline Concluída com sucesso!"
            End If
        End If
        CarbonCarregando1.Visible = False
    End Sub
    ''' <summary>
    ''' Shows the external address when one comes back. An empty or loopback answer shows the local
    ''' address instead, and the status names the machine. The label text is what
    ''' GravarPontoFuncionario appends to each mark's reason.
    ''' </summary>
    Private Sub CarregaIPLocaleInternet()
        Local = FuncoesPrincipais.Utilitarios.RetornanomeeiplocaldoPC()(0)
        LblIP.Text = FuncoesPrincipais.Utilitarios.GetIpRemoto()
        Dim iplocal = FuncoesPrincipais.Utilitarios.RetornanomeeiplocaldoPC()(1)
        If LblIP.Text <> "127.0.0.1" And LblIP.Text <> "" Then
            FrmTelaPrincipal.StatusServidor.Text = "SERVIDOR CONECTADO! IP EXTERNO:" & LblIP.Text
        Else
            LblIP.Text = iplocal
            FrmTelaPrincipal.StatusServidor.Text = "SERVIDOR CONECTADO! IDENTIFICAÇÃO: " & Local
        End If
        ' If the text without colons and spaces is just "1", the label switches to the red offline
        ' text; any other text turns it green.
        If LblIP.Text.Replace(":", "").Replace(" ", "").Trim = "1" Then
            LblIP.Text = "MODO OFFLINE"
            LblIP.ForeColor = Color.Red
        Else
            LblIP.ForeColor = Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Advances the displayed clock from its own text, not from the system clock, so server time
    ''' stays in use between refreshes.
    ''' </summary>
    Private Sub tempohora_Tick(sender As Object, e As EventArgs) Handles tempohora.Tick
        lblhoraservidor.Text = CDate(lblhoraservidor.Text).AddSeconds(1)
        lblhorario.Text = Format(CDate(lblhoraservidor.Text), "HH:mm:ss")

        Dim verificaminuto As String = Format(CDate(lblhoraservidor.Text), "mm:ss")
        ' At minutes 00 and 30 of each hour, such as 14:00:00 and 14:30:00, the IP and server time
        ' are reloaded when online with server time on. Offline, the label is reset to the local
        ' clock.
        If verificaminuto = "00:00" Or verificaminuto = "30:00" Then
            If ModoOffline = False Then
                If utilizarhoradoservidor = True Then
                    CarregaIPLocaleInternet()
                    CarregaHoraServidor(CDate(lblhoraservidor.Text))
                End If
                FrmTelaPrincipal.StatusServidor.Text = "Coleta de Ponto Ativa... IP: " & LblIP.Text & " LOCAL: " & Local
                DoEvents()
            Else
                Me.lblhoraservidor.Text = Format(Now(), "dd/MM/yyyy HH:mm:ss")
            End If

        End If
        If sincronizamarcacoes = True Then
            ' The "HH:mm:s" format writes seconds without a leading zero on both sides, as in
            ' "23:30:0", and the comparison uses the local clock. The upload therefore fires only
            ' during that exact second of the day.
            If Format(CDate(horasincroniza), "HH:mm:s") = Format(Now(), "HH:mm:s") Then
                'rotina de sincronização
                Dim dadoinseridooffline As New CarbonOffline.DadosInseridosOffline()
                Dim maiorcodigoofine = dadoinseridooffline.RetornaMaiorcodigoCadastradoinseridosOffline(ConexaoClienteCNPJ)
                ' As in Load, only a positive highest offline code starts the upload.
                If maiorcodigoofine > 0 Then
                    BackgroundPontoOffline.RunWorkerAsync()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once: it clears the screen and stops itself. Funcionariolocalizado and the other result
    ''' paths start it again.
    ''' </summary>
    Private Sub tempolimpatela_Tick(sender As Object, e As EventArgs) Handles tempolimpatela.Tick
        limpatela()
        tempolimpatela.Stop()
    End Sub
    ''' <summary>
    ''' Returns the screen to the waiting state and re-arms input. The badge box gets focus when
    ''' visible, CIDBio restarts its one-shot search timer, the proximity worker restarts if idle,
    ''' and the form hides again in hidden mode.
    ''' </summary>
    Private Sub limpatela()
        AcceptButton = Nothing
        framelocalizado.Visible = False
        LblMensagemAtraso.Visible = False
        framelocalizado.BackColor = Color.Transparent
        lblnome.Text = ""
        lblhora.Text = ""

        lblmensagem.Text = ""
        txtcodigodebarras.Text = ""
        frameitens.Visible = True
        tempolimpatela.Stop()
        lblstatus.Text = "Aguardando Identificação..."
        framelocalizado.BackColor = Color.Transparent
        lblmensagem.ForeColor = Color.Navy
        If framecodigodebarras.Visible = True Then
            txtcodigodebarras.Focus()
        End If

        ' Reader 1 needs nothing here because its own completion handler and the watchdog timer
        ' relaunch its worker. Reader 3 has to be restarted through its timer.
        Select Case lblleitor.Text
            Case "1"
            Case "3"
                temporeiniciaBIOID.Start()

        End Select
        If chkproximidade.Checked = True Then
            FrmTelaPrincipal.StatusServidor.Text = "Aproxime o Cartão ao Sensor..."
            If proximidadesegundoplano.IsBusy = False Then proximidadesegundoplano.RunWorkerAsync()
        End If
        DoEvents()

        If modooculto = True Then
            Me.Hide()
        End If

    End Sub
    ''' <summary>
    ''' Loads server templates for DPUruNet. Option 91's text and the sector list go to the query.
    ''' Only non-blank XML entries containing "&lt;Bytes&gt;" are deserialized into Fmds, and each
    ''' one's code is appended to userIdList1 at the same time.
    ''' </summary>
    Private Function Carregabaseimpressoesdigitalpersona() As Boolean
        Dim listatmp As New List(Of String)
        Dim listasetores As New List(Of String)
        Dim considerafiltroporsetor As Boolean = Configuracoes.Retorna_opcao_padrao("85", App_Path())
        If considerafiltroporsetor = True Then
            Carregalistasetores(listasetores)
        End If
        listatmp = classebuscafuncionarios.RetornalistaimpressoesativasFuncionarios(Configuracoes.Retorna_opcaotexto_padrao("91", App_Path()), listasetores, considerafiltroporsetor, tipobasedados, ConexaoClienteCrypt)
        If listatmp.Count = 0 Then
            Return False
        End If
        For a = 0 To listatmp.Count - 1 Step 2
            Dim bioabase As String = listatmp(a + 1)
            If bioabase.Trim <> "" And InStr(listatmp(a + 1), "<Bytes>") > 0 Then
                ' The key is the template's position in listatmp (1, 3, 5 ...), which keeps keys
                ' unique within one load.
                Fmds.Add(a + 1, Fmd.DeserializeXml(bioabase))
                userIdList1.Add(listatmp(a))
            End If

        Next
        If userIdList1.Count = 0 Then Return False
        ' The whole pair list is passed on, not just the accepted pairs;
        ' criarbaseofflinedigitalpersona applies the same "<Bytes>" filter.
        criarbaseofflinedigitalpersona(ConexaoClienteCNPJ, listatmp)
        Return True
    End Function
    ''' <summary>
    ''' Offline counterpart of the server load. It reads code/bytes rows from the local XML base and
    ''' rebuilds a Fid XML around each stored byte text before deserializing, so the offline base
    ''' only has to keep the byte text.
    ''' </summary>
    Private Function Carregabaseimpressoesdigitalpersonaoffline() As Boolean
        Dim listatmp As New ListView
        carregalistaimpressoesdigitaisofflinedigitalpersona(ConexaoClienteCNPJ, listatmp)
        If listatmp.Items.Count = 0 Then Return False
        For a = 0 To listatmp.Items.Count - 1
            Dim item As New ListViewItem
            item = listatmp.Items(a)
            Dim bioabase As String = item.SubItems(1).Text.Trim
            ' The format and version values are fixed text, the same for every row.
            Dim xmlimpressao As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?><Fid><Bytes>" & bioabase & "</Bytes><Format>1769473</Format><Version>1.0.0</Version></Fid>"
            Fmds.Add(a + 1, Fmd.DeserializeXml(xmlimpressao))
            userIdList1.Add(item.Text)
        Next
        If userIdList1.Count = 0 Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Parses the file written by criarbaseofflinedigitalpersona with a forward-only reader, where
    ''' i counts text nodes. The CNPJ text moves i to 1, each Codigo text (i = 1) sets the code, and
    ''' the Fid text (i = 2) adds a row. The next Funcionarios attribute resets i to 1 and loads the
    ''' following code.
    ''' </summary>
    Private Sub carregalistaimpressoesdigitaisofflinedigitalpersona(cnpjempresa As String, ByVal listaimpressoes As ListView)
        Dim CNPJALTERA As String = cnpjempresa
        ' Punctuation is stripped for the file name, so "1.2/3-4" becomes "1234"; the writer
        ' builds the same name.
        CNPJALTERA = CNPJALTERA.Replace(".", "")
        CNPJALTERA = CNPJALTERA.Replace("/", "")
        CNPJALTERA = CNPJALTERA.Replace("\", "")
        CNPJALTERA = CNPJALTERA.Replace("-", "")
        CNPJALTERA = CNPJALTERA.Trim
        listaimpressoes.Items.Clear()
        Dim basexml = App_Path() & "\basepersonafunc" + CNPJALTERA + ".xml"
        If ArquivoExiste(basexml) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Base Digital Persona Offline não Encontrada!"
            Exit Sub
        End If

        Dim textReader As XmlTextReader = New XmlTextReader(basexml)
        Dim atributelist As ArrayList = New ArrayList()
        Dim i As Integer = 0
        Dim id As String = String.Empty
        Dim codigofunc As String = String.Empty
        Dim codigoimpressao As String = String.Empty
        While textReader.Read()
            Dim item As New ListViewItem


            Select Case textReader.NodeType
                Case XmlNodeType.Element

                    If textReader.HasAttributes Then
                        While textReader.MoveToNextAttribute()
                            atributelist.Add(textReader.Value)
                            ' Once past the first text node, every attribute starts a new
                            ' employee, and the pending code and template are cleared before the
                            ' attribute value is taken.
                            If i >= 1 Then
                                codigoimpressao = ""
                                codigofunc = ""
                                i = 1
                            End If
                            ' Only numeric attribute values count as codes, and the Codigo
                            ' attribute written for each employee is one of them.
                            If IsNumeric(textReader.Value) = True Then
                                codigofunc = textReader.Value
                            End If

                        End While
                    End If

                Case XmlNodeType.Text

                    ' Trace for one employee: attribute Codigo="7" sets the code, the Codigo text
                    ' "7" (i = 1) sets it again and moves i to 2, and the Fid text (i = 2) adds
                    ' row 7 with that text and clears the code.
                    If i = 2 Then
                        If codigofunc <> "" And IsNumeric(codigofunc) = True Then
                            codigoimpressao = textReader.Value
                            Dim subitem As New ListViewItem
                            item.Text = codigofunc
                            item.SubItems.Add(codigoimpressao)
                            listaimpressoes.Items.Add(item)
                            codigofunc = ""
                        End If
                    End If
                    If i = 1 Then
                        codigofunc = textReader.Value
                    End If
                    i = i + 1
                    atributelist.Add(textReader.Value)
            End Select
        End While
        textReader.Close()

    End Sub
    ''' <summary>
    ''' Writes the offline base that carregalistaimpressoesdigitaisofflinedigitalpersona reads. It
    ''' holds an Empregador root with the CNPJ, then a DigitalPersona element with one Funcionarios
    ''' element per template, carrying the code as an attribute and as a child element next to the
    ''' Fid byte text.
    ''' </summary>
    Private Sub criarbaseofflinedigitalpersona(cnpjempresa As String, ByVal listaimpressoes As List(Of String))
        Dim CNPJALTERA As String = cnpjempresa
        CNPJALTERA = CNPJALTERA.Replace(".", "")
        CNPJALTERA = CNPJALTERA.Replace("/", "")
        CNPJALTERA = CNPJALTERA.Replace("\", "")
        CNPJALTERA = CNPJALTERA.Replace("-", "")
        CNPJALTERA = CNPJALTERA.Trim
        Dim basexml = App_Path() & "\basepersonafunc" + CNPJALTERA + ".xml"
        Dim xmlTextWriter As XmlTextWriter = New XmlTextWriter(basexml, Nothing)
        xmlTextWriter.WriteStartDocument()
        ' set the indentation level
        xmlTextWriter.Formatting = Formatting.Indented
        ' start <Empregador>
        xmlTextWriter.WriteStartElement("", "Empregador", "")
        ' set company name
        xmlTextWriter.WriteElementString("CNPJ", cnpjempresa)
        xmlTextWriter.WriteStartElement("", "DigitalPersona", "")
        For i As Integer = 0 To listaimpressoes.Count - 1 Step 2
            Dim codigofuncionariotmp As String = listaimpressoes.Item(i)
            Dim bioabase As String = listaimpressoes.Item(i + 1)
            ' Only XML templates are written. The text of the first child of the Fid node is kept
            ' as the byte text, and the offline loader later wraps it again.
            If bioabase.Trim <> "" And InStr(bioabase, "<Bytes>") > 0 Then
                Dim xdoc As New System.Xml.XmlDocument
                xdoc.LoadXml(bioabase)
                bioabase = xdoc.SelectSingleNode("Fid").ChildNodes(0).InnerText
                xmlTextWriter.WriteStartElement("Funcionarios", "")
                Dim schp = xmlTextWriter.LookupPrefix("Funcionarios")
                xmlTextWriter.WriteAttributeString(schp, "Codigo", Nothing, codigofuncionariotmp)
                xmlTextWriter.WriteElementString("Codigo", codigofuncionariotmp)
                xmlTextWriter.WriteElementString("Fid", bioabase)
                xmlTextWriter.WriteEndElement()
            End If
        Next
        xmlTextWriter.WriteEndElement()
        xmlTextWriter.WriteComment("Carbon Services - www.fornecedor-servicos.example - CNPJ CLIENTE: " & ConexaoClienteCNPJ)
        xmlTextWriter.Close()
        FrmTelaPrincipal.StatusServidor.Text = "Base Offline Digital Persona Gerada com Sucesso!"

    End Sub

    ''' <summary>
    ''' Handles the DPUruNet result. Two failure codes only show a message and leave the reader as
    ''' it is, while other failures drop the reader. On success the first candidate is looked up and
    ''' passed on as a biometric mark with origin 2.
    ''' </summary>
    Private Sub identificationControl_OnIdentify(controle As IdentificationControl, IdentificationResult As IdentifyResult) Handles identificationControl.OnIdentify
        If IdentificationResult.ResultCode <> DPUruNet.Constants.ResultCode.DP_SUCCESS Then
            If IdentificationResult.Indexes Is Nothing Then
                If IdentificationResult.ResultCode = &H5BA0014 Then
                    lblstatus.Text = "Impressão Incorreta!"
                    Exit Sub
                ElseIf IdentificationResult.ResultCode = &H5BA000C Then
                    lblstatus.Text = "Impressão não Detectada!"
                    Exit Sub
                ElseIf CurrentReader IsNot Nothing Then
                    CurrentReader.Dispose()
                    CurrentReader = Nothing
                End If

            Else
                If CurrentReader IsNot Nothing Then
                    CurrentReader.Dispose()
                    CurrentReader = Nothing
                End If
                MessageBox.Show([String].Concat("Error:  ", IdentificationResult.ResultCode.ToString))
                Exit Sub
            End If
        Else
            CurrentReader = controle.Reader
            Dim trycount As Integer = IdentificationResult.Indexes.Length
            If trycount.Equals(0) Then
                lblstatus.Text = "NÃO LOCALIZADO!"

                Exit Sub
            End If
            ' Indexes(0)(0) is the first match of the first result. It is used as a position in
            ' userIdList1, so that list and the Fmds values must line up.
            Dim codigolocalizado = userIdList1.Item(IdentificationResult.Indexes(0)(0))

            lblstatus.Text = "LOCALIZADO: " & codigolocalizado
            Dim listadadosafTMP As New List(Of String)
            listadadosafTMP = Relatorios.Retornadadosfuncionarionalista(codigolocalizado, listadadosfuncionariostmp)
            Funcionariolocalizado(codigolocalizado, 2, listadadosafTMP)
        End If
    End Sub
    ''' <summary>
    ''' Lists the connected DPUruNet readers and takes the first one. Exceptions are swallowed, so a
    ''' failure leaves CurrentReader as it was.
    ''' </summary>
    Private Sub IniciaSensorDigitalPersona()
        Try

            Dim cb As New System.Windows.Forms.ComboBox

            _readers = ReaderCollection.GetReaders
            For Each reader As Reader In _readers
                cb.Items.Add(reader.Description.SerialNumber)
            Next

            If cb.Items.Count > 0 Then
                cb.SelectedIndex = 0
                CurrentReader = _readers(cb.SelectedIndex)
                lblstatus.Text = "SENSOR DIGITAL PERSONA CONECTADO!"
            Else
                lblstatus.Text = "SENSOR NÃO CONECTADO!"
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' The control is created once with the templates in Fmds at that moment and is added to the
    ''' form; later calls only hand it the current reader. StartIdentification begins capture, and
    ''' results arrive through OnIdentify.
    ''' </summary>
    Private Sub Identificaimpressaodigitalpersona()
        If identificationControl IsNot Nothing Then
            identificationControl.Reader = CurrentReader
        Else
            Dim fmdFormat As Integer = 21475


            identificationControl = New IdentificationControl(CurrentReader, Fmds.Values, fmdFormat, 10, DPUruNet.Constants.CapturePriority.DP_PRIORITY_EXCLUSIVE)
            identificationControl.Location = New System.Drawing.Point(3, 3)
            identificationControl.Name = "identificationControl"
            identificationControl.Size = New System.Drawing.Size(397, 128)
            identificationControl.TabIndex = 0
            identificationControl.MaximumResult = 10
            Me.Controls.Add(identificationControl)
        End If
        Me.identificationControl.StartIdentification()
    End Sub
    ''' <summary>
    ''' Central handler for every identification source. It resolves the employee record, applies
    ''' the wait or duplicate check, the sector filter and the active flag, and shows name, photo
    ''' and time. It then either starts the cancel countdown or writes the mark at once, with a
    ''' retry and an offline fallback. origem is the mark type passed on: 1 for badge, 2 for
    ''' fingerprint, 13 for proximity in this class.
    ''' </summary>
    Private Sub Funcionariolocalizado(codigolocalizado As String, origem As String, dadosfuncionario As List(Of String))
        Dim verificamarcacaoanterior = 1
        Dim tempoultimaleitura As DateTime = Now()
        ' A non-numeric code is treated as a message and is only shown in the status bar.
        If IsNumeric(codigolocalizado) = False Then
            FrmTelaPrincipal.StatusServidor.Text = codigolocalizado
            Exit Sub
        End If
        ' The NBioAPI path passes Nothing. The employee list is then reloaded from the server, or
        ' from the offline store when the network is down (which also switches to offline mode),
        ' before the record is looked up.
        If IsNothing(dadosfuncionario) = True Then
            listadadosfuncionariostmp.Clear()
            If ModoOffline = False Then
                If My.Computer.Network.IsAvailable Then
                    listadadosfuncionariostmp = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, False)
                Else
                    listadadosfuncionariostmp = FuncoesPrincipais.Classebuscaoffline.Retornadadosfuncionarios("", False, False, ConexaoClienteCNPJ)
                    ModoOffline = True
                End If

            Else
                listadadosfuncionariostmp = FuncoesPrincipais.Classebuscaoffline.Retornadadosfuncionarios("", False, False, ConexaoClienteCNPJ)
            End If
            dadosfuncionario = Relatorios.Retornadadosfuncionarionalista(codigolocalizado, listadadosfuncionariostmp)
        End If
        If IsNothing(dadosfuncionario) = True Or dadosfuncionario.Count = 0 Then
            lblstatus.Text = "Cadastro NÃO Localizado! Código: (" & codigolocalizado & ")"
            FrmTelaPrincipal.StatusServidor.Text = "Cadastro NÃO Localizado! Código: (" & codigolocalizado & ")"

            txtcodigodebarras.Text = ""
            Me.Show()
            Exit Sub
        End If

        'Verifica se é necessário aguardar N num de minutos desde a última leitura
        Dim minutosentremarcacoes As String = Configuracoes.Retorna_opcaoint_padrao("10", App_Path())
        ' A blank setting means a 3-minute wait between marks.
        If minutosentremarcacoes = "" Then minutosentremarcacoes = 3

        ' Option 51 turns on the cancel countdown instead of writing the mark at once.
        Dim CancelaMarcacaoAoReiniciar As Boolean = Configuracoes.Retorna_opcao_padrao("51", App_Path())
        cmdcancela.Visible = False

        If ModoOffline = False And utilizarhoradoservidor = True Then
            'Acerta a hora da marcação para o horário do servidor antes de gravar a função
            tempoultimaleitura = CarregaHoraServidor(tempoultimaleitura)
        End If
        ' A timestamp before the year 2000 is taken as unusable and replaced by the local clock.
        If tempoultimaleitura.Year < 2000 Then tempoultimaleitura = CDate(Format(Now(), "dd/MM/yyyy HH:mm:ss"))
        Dim datamarcacao As String = Format(tempoultimaleitura, "dd/MM/yyyy")
        Dim horamarcacao As String = Format(tempoultimaleitura, "HH:mm:ss")


        ' With a setting n > 1, a mark is refused until n minutes after the last session mark.
        ' With n = 1 there is no check. With n ≤ 0, only a second mark in the same minute is
        ' refused. A non-numeric setting skips all of this.
        If minutosentremarcacoes <> "" And IsNumeric(minutosentremarcacoes) Then
            If Int(minutosentremarcacoes) > 0 Then
                verificamarcacaoanterior = Convert.ToInt16(minutosentremarcacoes)
                If verificamarcacaoanterior > 1 Then
                    Dim ultimahoraMARCACAO As String
                    lblstatus.Text = "Verificando tempo entre marcações"
                    DoEvents()
                    ' Only marks in this session's list are considered, and that list starts empty
                    ' on each Load.
                    ultimahoraMARCACAO = Retornaultimamarcacaofeitanodianalistainseridos(codigolocalizado, tempoultimaleitura, listahorariosinseridos)
                    If IsDate(ultimahoraMARCACAO) = True And ultimahoraMARCACAO <> "" And ultimahoraMARCACAO <> "00:00:00" Then

                        ' Example: a last mark at 08:00 with a 3-minute window gives 08:03.
                        ' Characters 1–2 of the Difhoras result are the hours and 4–5 the
                        ' minutes, so a result of "01:02" asks the user to wait 62 minutes.
                        ultimahoraMARCACAO = CDate(ultimahoraMARCACAO).AddMinutes(verificamarcacaoanterior)
                        Dim difminutos As Integer
                        ' Once the current time has reached the last mark plus the window, no wait
                        ' is needed; otherwise the remaining minutes come from Difhoras.
                        If CDate(ultimahoraMARCACAO) <= CDate(Format(tempoultimaleitura, "dd/MM/yyyy HH:mm:ss")) Then
                            difminutos = 0
                        Else
                            Dim horadiferen = Relatorios.Difhoras(Format(tempoultimaleitura, "HH:mm:ss"), Format(CDate(ultimahoraMARCACAO), "HH:mm:ss")).Replace("-", "")
                            difminutos = CInt(Mid(horadiferen, 1, 2)) * 60 + CInt(Mid(horadiferen, 4, 2))

                        End If
                        ' Any positive wait refuses the mark. Seconds under a minute are cut by
                        ' reading only hours and minutes, so 30 seconds left gives 0 and the mark
                        ' goes through.
                        If difminutos > 0 Then
                            If difminutos = 1 Then
                                lblstatus.Text = "Ponto Já Marcado! Aguarde " & difminutos & " minuto"
                                FrmTelaPrincipal.StatusServidor.Text = "Ponto Já Marcado! Aguarde " & difminutos & " minuto"
                            Else
                                lblstatus.Text = "Ponto Já Marcado! Aguarde " & difminutos & " minutos"
                                FrmTelaPrincipal.StatusServidor.Text = "Ponto Já Marcado! Aguarde " & difminutos & " minutos"
                            End If

                            '--------------------------------
                            If Configuracoes.Retorna_opcao_padrao("08", App_Path()) = False Then
                                'Não congela a biometria
                                buscafinalizada = False
                            End If
                            ' Re-arms the reader that delivered the refused read: NBioAPI through
                            ' tempoleitura, CIDBio through its one-shot timer.
                            Select Case lblleitor.Text
                                Case "1"
                                    tempoleitura.Start()
                                Case "3"
                                    temporeiniciaBIOID.Start()

                            End Select
                            '----------------------------
                            txtcodigodebarras.Text = ""
                            Exit Sub
                        End If

                    End If


                End If
            Else
                ' Exact-minute duplicate: the same code, date and HH:mm are already in the session
                ' list.
                Dim marcacaoexisteporadici As Boolean = Verificasemarcacaoexistenalistainseridos(codigolocalizado, Format(tempoultimaleitura, "dd/MM/yyyy"), Format(tempoultimaleitura, "HH:mm"), listahorariosinseridos)
                If marcacaoexisteporadici = True Then
                    lblstatus.Text = "Ponto Já Marcado!"
                    DoEvents()
                    Select Case lblleitor.Text
                        Case "1"
                            Backgroundleituranitgen.CancelAsync()
                            Thread.Sleep(1000)
                            tempoleitura.Start()
                        Case "3"
                            temporeiniciaBIOID.Start()

                    End Select

                    txtcodigodebarras.Text = ""

                    Exit Sub
                End If
            End If

        End If
        '---------------------------
        ' verifica se o setor do funcionário está entre os setores permitidos
        '--------------- -----------
        Dim setorpermitido = False
        ' Option 154 blocks marks from sectors outside the list from Carregalistasetores. An empty
        ' list lets everyone through.
        If Configuracoes.Retorna_opcao_padrao("154", App_Path()) = True Then
            lblstatus.Text = "Verificando Bloqueio por Setor"
            DoEvents()

            Dim listasetorestmp As New List(Of String)
            Carregalistasetores(listasetorestmp)
            If listasetorestmp.Count > 0 Then
                ' Entry 7 is the sector. Text from " - " onward is cut but the space before it is
                ' kept, so "12 - Vendas" becomes "12 ".
                Dim setorfuncio = dadosfuncionario(7)
                Dim verificaletra, laco1 As Integer
                verificaletra = InStr(setorfuncio, " - ")
                If verificaletra > 0 Then setorfuncio = Mid(setorfuncio, 1, verificaletra)
                For laco1 = 0 To listasetorestmp.Count - 1
                    Dim setorperm As String = listasetorestmp.Item(laco1)
                    ' A blank sector never matches, so an employee without a sector is refused
                    ' when the filter is active.
                    If setorfuncio.Trim <> "" AndAlso setorfuncio.Trim = setorperm.Trim Then
                        setorpermitido = True
                        Exit For
                    End If
                Next
                If setorpermitido = False Then
                    lblstatus.Text = "Setor NÃO PERMITIDO!(" & setorfuncio & ")"
                    FrmTelaPrincipal.StatusServidor.Text = lblstatus.Text
                    txtcodigodebarras.Text = ""
                    Me.Show()
                    tempolimpatela.Enabled = True
                    tempolimpatela.Start()
                    Exit Sub
                End If
            End If
        End If
        '--------------- -----------
        ' verifica se é o funcionário ainda está inativado -
        '--------------- -----------
        Dim statusatvinat As Boolean = True
        ' Entry 10 holds the active flag as text that CBool reads. With fewer entries the employee
        ' counts as active.
        If dadosfuncionario.Count >= 10 Then
            statusatvinat = CBool(dadosfuncionario(10))
        End If
        If statusatvinat = False Then
            lblstatus.Text = "Cadastro INATIVADO!(" & codigolocalizado & ")"
            txtcodigodebarras.Text = ""
            Me.Focus()
            tempolimpatela.Enabled = True
            tempolimpatela.Start()

            Exit Sub
        End If

        lblnome.Text = dadosfuncionario(3)
        Dim motivotmp As String = "Ponto Marcado"
        ' The on-screen text comes from the origin code and replaces the default set just above.
        motivotmp = Relatorios.Retornatipomarcacaodescrito(origem)
        lblmotivo.Text = motivotmp

        picfoto.Image = FrmTelaPrincipal.PicSemFoto.Image
        PreencheFotoJanela(codigolocalizado, picfoto, 2, False)
        lblhora.Text = Format(tempoultimaleitura, "HH:mm")
        framelocalizado.Visible = True
        frameitens.Visible = False

        '------------- Confirma marcação ----------------------
        If CancelaMarcacaoAoReiniciar = True Then


            ' The countdown length is read from the INI file, section Opcoes, key 03, and defaults
            ' to 5 seconds when empty or zero.
            Dim tempoconflocal = Configuracoes.Ler_INI("Opcoes", "03", App_Path)
            If tempoconflocal = "" Or tempoconflocal = "0" Then tempoconflocal = 5
            ' The button text carries the remaining seconds as two digits, as in "(05)".
            ' tempoconfirma_Tick parses and rewrites this text on each tick.
            cmdcancela.Text = "CLIQUE PARA CANCELAR (" & Format(Int(tempoconflocal), "0#") & ")"
            AcceptButton = cmdcancela
            tempoconfirma.Enabled = True
            tempoconfirma.Start()
            ' The clear timer is stopped so the screen stays up until the countdown ends. The
            ' code, reason and origin go into hidden labels for Confirmamarcacaodeponto.
            tempolimpatela.Stop()
            lbllocalizado.Text = codigolocalizado
            lblmotivo.Text = motivotmp
            lblorigem.Text = origem
            cmdcancela.Visible = True
            cmdcancela.Focus()
            Exit Sub
        End If
        '--------------------------------------------------------

        Dim retornogravacao As Integer = 0
        ' With a network the server write is tried first; without one, the mark goes straight to
        ' the offline store. A successful offline write is given NSR 1 for the confirmation.
        If My.Computer.Network.IsAvailable Then
            retornogravacao = GravarPontoFuncionario(lblmotivo.Text, tempoultimaleitura, codigolocalizado, "1")
        Else
            If InserePontoOffline(origem, tempoultimaleitura, codigolocalizado) = False Then
                lblstatus.Text = "Erro ao Marcar o Ponto! " & codigolocalizado
            Else
                retornogravacao = 1
            End If
        End If
        ' Any value of 1 or more is the NSR of the stored mark, or 2 when GravarPontoFuncionario
        ' fell back to the offline store.
        If retornogravacao >= 1 Then
            If modooculto = True Then
                Me.WindowState = FormWindowState.Normal
                DoEvents()

            End If
            confirmamarcacaofuncionario(codigolocalizado, retornogravacao, tempoultimaleitura, motivotmp)
            DoEvents()
            Me.Focus()
        Else
            ' One more server attempt, then the offline store. A confirmation is shown only when
            ' one of them succeeds.
            lblstatus.Text = "Queda de conexão! Realizando nova tentativa!"
            FrmTelaPrincipal.StatusServidor.Text = "Queda de conexão! Realizando nova tentativa!"
            DoEvents()
            retornogravacao = GravarPontoFuncionario(lblmotivo.Text, tempoultimaleitura, codigolocalizado, "1")
            If retornogravacao >= 1 Then
                confirmamarcacaofuncionario(codigolocalizado, retornogravacao, tempoultimaleitura, motivotmp)
                DoEvents()
                Me.Focus()
            Else
                If InserePontoOffline(origem, tempoultimaleitura, codigolocalizado) = False Then
                    lblstatus.Text = "Erro ao Marcar o Ponto! " & codigolocalizado
                Else
                    ' Here retornogravacao is still 0 after the failed retry. The offline mark
                    ' therefore enters the session list, and any receipt, with NSR 0.
                    confirmamarcacaofuncionario(codigolocalizado, retornogravacao, tempoultimaleitura, motivotmp)
                    ModoOffline = True
                End If
            End If
        End If
        Me.Show()
        FrmTelaPrincipal.StatusServidor.Text = "Funcionário Localizado"
        tempolimpatela.Enabled = True
        tempolimpatela.Start()
        Select Case lblleitor.Text
            Case "1"
            Case "3"
                temporeiniciaBIOID.Start()

        End Select
    End Sub

    ''' <summary>
    ''' Returns the time to stamp marks with. With server time on and online, option 129 is checked,
    ''' the server is asked through RetornaHoraServidor, and the display clock is updated. An answer
    ''' that is not a date switches to offline mode and returns the local time; every other case
    ''' also returns the local time.
    ''' </summary>
    Private Function CarregaHoraServidor(dataehoraatual As DateTime) As DateTime
        If utilizarhoradoservidor = True And ModoOffline = False Then
            Dim UTC As String = Configuracoes.Retorna_opcaotexto_padrao("129", App_Path())
            If UTC <> "" Then
                ' Only characters 5 and 6 of the option are kept and passed on. Non-numeric text
                ' stops here with the local time and a settings-conflict message.
                UTC = Mid(UTC, 5, 2)
                If IsNumeric(UTC) = False Then
                    FrmTelaPrincipal.StatusServidor.Text = "Conflito de Configuração de Versões - UTC. Restaure configurações padrões de fábrica."
                    LblIP.Text = "Conflito de Configuração de Versões - UTC. Restaure configurações padrões de fábrica."
                    lblstatus.Text = "Conflito de Configuração de Versões - UTC. Restaure configurações padrões de fábrica."
                    Return Date.Now
                End If

            End If
            Dim utilizaproxy As Boolean = Configuracoes.Retorna_opcao_padrao("204", App_Path())
            Dim horaservidortext As String = ""
            If ModoOffline = False Then horaservidortext = FuncoesPrincipais.Utilitarios.RetornaHoraServidor(UTC, lblajuste.Text, utilizaproxy)
            If Not IsDate(horaservidortext) Then
                ModoOffline = True
                FrmTelaPrincipal.StatusServidor.Text = "MODO OFFLINE - ESTAÇÃO: " & Local
                Return Now()
            Else
                dataehoraatual = horaservidortext
            End If
            If IsDate(dataehoraatual) Then
                lblhoraservidor.Text = dataehoraatual
            End If
        Else
            Return Format(Now(), "dd/MM/yyyy HH:mm:ss")
        End If
        Return dataehoraatual
    End Function

    ''' <summary>
    ''' Writes one mark to the server and returns its NSR, or 0 when the write fails. The next NSR
    ''' is the highest stored one plus 1, so 41 gives 42. With no highest code the table count
    ''' decides, and an error result routes the mark to the offline store.
    ''' </summary>
    Private Function GravarPontoFuncionario(motivoadicional As String, dataehoraponto As DateTime, codigofuncionario As String, origem As String) As Integer
        Dim motivotmp As String = motivoadicional
        If Configuracoes.Retorna_opcao_padrao("32", App_Path()) = True AndAlso Local.Trim <> "" Then
            motivotmp = Local + ":" + motivotmp
            ' With option 32 the station name is prefixed and the text is cut to 100 characters.
            ' The IP suffix is added after that cut.
            If Len(motivotmp) > 100 Then
                motivotmp = motivotmp.Substring(0, 100)
            End If
        End If
        If LblIP.Text <> "" Then
            motivotmp &= "|IP=" & LblIP.Text
        End If
        Dim codigoparainseri As Integer
        '------- Localiza maior código cadastrado-----------
        codigoparainseri = classeinseridos.RetornaMaiorcodigoCadastradoinseridos(tipobasedados, ConexaoClienteCrypt)
        ' A highest code of 1 or more clears offline mode and resets the IP label background.
        If codigoparainseri >= 1 Then
            ModoOffline = False
            LblIP.BackColor = Color.Transparent
            codigoparainseri += 1
            '--------------------------------------------------
        Else
            Dim existedadosnatabela As String = classeinseridos.Retornatotalderegistrosdatabelainseridos(tipobasedados, ConexaoClienteCrypt)
            If existedadosnatabela = "0" Then
                codigoparainseri = 1
            ElseIf existedadosnatabela = "ERRO" Then
                ModoOffline = True
                ' The offline fallback returns 2, which callers read as success and use as the
                ' NSR.
                If InserePontoOffline(origem, dataehoraponto, codigofuncionario) = True Then
                    Return 2
                End If
            Else
                codigoparainseri = Int(existedadosnatabela) + 1
            End If
        End If

        If classeinseridos.GravarPontoInserido(1, Format(dataehoraponto, "dd/MM/yyyy"), Format(dataehoraponto, "HH:mm"), codigoparainseri, codigofuncionario, motivotmp, origem, tipobasedados, ConexaoClienteCrypt) = True Then
            Return codigoparainseri
        Else
            Return 0

        End If
    End Function
    ''' <summary>
    ''' Stores a mark in the local offline database. A biometric origin (2) is stored as 20. A mark
    ''' for the same code within the last 3 minutes is refused with a message; otherwise the next
    ''' offline code is the highest plus 1, and the reason records the station name.
    ''' </summary>
    Private Function InserePontoOffline(origem As Integer, dataehoraponto As DateTime, codigofuncionario As String) As Boolean
        LblIP.Text = "MODO OFFLINE"
        LblIP.ForeColor = Color.Red
        ' Origin codes passed as text, such as "1" or "13", are converted to this Integer
        ' parameter.
        If origem = 2 Then origem = 20

        '------- Localiza maior código cadastrado-----------
        Dim dadosbasefuncionariosoffline As New CarbonOffline.DadosInseridosOffline
        If dadosbasefuncionariosoffline.verificasecodigomarcounosultimos3minutos(codigofuncionario, ConexaoClienteCNPJ) = False Then
            Dim dadosbasefuncionariosoffline4 As New CarbonOffline.DadosInseridosOffline
            Dim codigoparainseri = dadosbasefuncionariosoffline.RetornaMaiorcodigoCadastradoinseridosOffline(ConexaoClienteCNPJ) + 1
            If dadosbasefuncionariosoffline4.GravarPontoInseridoOffline(Format(dataehoraponto, "dd/MM/yyyy"), Format(dataehoraponto, "HH:mm"), codigoparainseri, codigofuncionario, "OFFLINE - Local: " & Local, origem, ConexaoClienteCNPJ) = True Then
                Return True
            Else
                Return False
            End If
        Else
            lblmensagem.Text = "JÁ MARCADO!"
            lblstatus.Text = "PONTO OFFLINE JÁ MARCADO NOS ÚLTIMOS 3 MINUTOS"
            FrmTelaPrincipal.StatusServidor.Text = "PONTO OFFLINE JÁ MARCADO NOS ÚLTIMOS 3 MINUTOS"
            Return False
        End If
    End Function
    ''' <summary>
    ''' Finds the latest session mark of the given code, walking six entries per mark: offset 1 is
    ''' the time, 2 the date, 3 the code. Records whose sixth entry is "4" are skipped. Date and
    ''' time are joined with ":00" seconds, so a time of "08:15" becomes that date at 08:15:00.
    ''' </summary>
    Private Function Retornaultimamarcacaofeitanodianalistainseridos(localizadocodigo As String, dataverificar As String, listahorariosinseridos As List(Of String)) As String
        If listahorariosinseridos.Count = 0 Then
            Return ""
        End If
        Dim ultimodataehora As New DateTime()
        For aaa = 0 To listahorariosinseridos.Count - 1 Step 5
            If localizadocodigo = listahorariosinseridos.Item(aaa + 3) And listahorariosinseridos.Item(aaa + 5) <> "4" Then
                Dim compararetorno As String = listahorariosinseridos.Item(aaa + 2) & " " & listahorariosinseridos.Item(aaa + 1) & ":00"
                ' Comparing with Nothing tests for the default DateTime, meaning no match yet.
                If ultimodataehora = Nothing Then
                    ultimodataehora = CDate(compararetorno)

                Else
                    If ultimodataehora < CDate(compararetorno) Then
                        ultimodataehora = CDate(compararetorno)
                    End If
                End If
            End If
            aaa = aaa + 1
        Next

        ' The DateTime is returned as text, and the caller's IsDate and "00:00:00" checks decide
        ' whether it counts as a previous mark.
        Return ultimodataehora

    End Function
    ''' <summary>
    ''' True when the session list has a mark for this code with the same date and HH:mm, walking
    ''' six entries per mark like the search above. A Nothing list gives False.
    ''' </summary>
    Private Function Verificasemarcacaoexistenalistainseridos(localizadocodigo As String, dataverificar As String, horaverificar As String, listahorariosinseridos As List(Of String)) As Boolean
        If IsNothing(listahorariosinseridos) Then
            Return False
        End If
        For aa = 0 To listahorariosinseridos.Count - 1 Step 5
            If localizadocodigo = listahorariosinseridos.Item(aa + 3) And dataverificar = listahorariosinseridos.Item(aa + 2) And horaverificar = listahorariosinseridos.Item(aa + 1) Then
                Return True
            End If
            aa = aa + 1
        Next
        Return False
    End Function
    ''' <summary>
    ''' Counts the cancel button down once per tick, so "(05)" becomes "(04)". At zero the countdown
    ''' stops, Enter no longer triggers the cancel, and the mark held in lbllocalizado is written.
    ''' </summary>
    Private Sub tempoconfirma_Tick(sender As Object, e As EventArgs) Handles tempoconfirma.Tick
        Dim posicaocodigo, codigotmp As Integer
        posicaocodigo = InStr(cmdcancela.Text, "(")

        codigotmp = CInt(Mid(cmdcancela.Text, posicaocodigo + 1, 2))
        codigotmp -= 1
        cmdcancela.Text = "CLIQUE PARA CANCELAR (" & Format(codigotmp, "0#") & ")"

        If codigotmp <= 0 Then
            AcceptButton = Nothing
            tempoconfirma.Stop()
            Confirmamarcacaodeponto(lbllocalizado.Text)
        End If

    End Sub

    ''' <summary>
    ''' Clicking (or Enter, the AcceptButton) during the countdown drops the mark: nothing is
    ''' written and the screen goes back to waiting.
    ''' </summary>
    Private Sub cmdcancela_Click(sender As Object, e As EventArgs) Handles cmdcancela.Click
        tempoconfirma.Stop()
        cmdcancela.Visible = False
        limpatela()
    End Sub

    ''' <summary>
    ''' This writes the mark held by the hidden labels when the countdown ends, through
    ''' GravarPontoFuncionario and its offline fallback. A failed write is only reported.
    ''' </summary>
    Public Function Confirmamarcacaodeponto(codigofuncionario As String) As Boolean
        cmdcancela.Visible = False
        Lblpressioneesc.Visible = True
        AcceptButton = Nothing
        tempoconfirma.Stop()

        ' The mark time is rebuilt from the displayed HH:mm on today's date, so seconds are
        ' dropped: "08:15" becomes today at 08:15:00.
        Dim tempoultimaleitura As DateTime = Today.Add(CDate(lblhora.Text).TimeOfDay)

        ' lblorigem holds the origin given to Funcionariolocalizado, so the stored origin matches
        ' the input that identified the employee.
        Dim retornogravacao As Integer = GravarPontoFuncionario(lblmotivo.Text, tempoultimaleitura, codigofuncionario, lblorigem.Text)
        If retornogravacao >= 1 Then
            confirmamarcacaofuncionario(codigofuncionario, retornogravacao, tempoultimaleitura, lblmotivo.Text)
        Else
            lblstatus.Text = "Erro ao Marcar o Ponto!"
            FrmTelaPrincipal.StatusServidor.Text = "PONTO NÃO MARCADO! TENTE NOVAMENTE! Status:" & retornogravacao
            Return False
        End If
        Me.Show()
        lblmensagem.Text = lblstatus.Text
        tempolimpatela.Enabled = True
        tempolimpatela.Start()
        Return True
    End Function
    ''' <summary>
    ''' Option 02 holds the sound file path. A blank or missing file only produces a status message.
    ''' </summary>
    Private Sub emitesompontomarcado()
        Dim arquivosom As String = Configuracoes.Retorna_opcaotexto_padrao("02", App_Path())
        If arquivosom.Trim = "" Then
            FrmTelaPrincipal.StatusServidor.Text = "Arquivo de Som Não Específicado ! Função emitir som ATIVADA!"
            Exit Sub
        End If
        If ArquivoExiste(arquivosom.Trim) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Arquivo de Som Não Encontrado : " & arquivosom
            Exit Sub
        End If

        Dim arquivosonoro As New AudioFile(arquivosom)
        arquivosonoro.Play()
        DoEvents()

    End Sub
    ''' <summary>
    ''' Runs after a successful write. With visual warnings on, it shows a missing-schedule or late
    ''' notice and may e-mail the company. It then updates the status line, runs sound, e-mail and
    ''' receipt as configured, and appends the six-entry session record that the wait checks read.
    ''' </summary>
    Private Sub confirmamarcacaofuncionario(localizado As String, nsr As String, dataehoramarcacao As DateTime, motivo As String)
        If exibeavisos = True Then
            Dim cargahorariaatual = Retornacargahorariafuncionarionalista(localizado, listadadosfuncionariostmp)
            If cargahorariaatual = "" Then
                LblMensagemAtraso.Text = "Carga Horária(Escala) não selecionada!"
                LblMensagemAtraso.Visible = True
            ElseIf verificasefuncionarioestaatrasadoColeta(localizado, dataehoramarcacao, cargahorariaatual) = True Then
                LblMensagemAtraso.Text = "Você está atrasado(a)!"
                LblMensagemAtraso.Visible = True
                framelocalizado.BackColor = Color.Red
                If notificaemailatraso = True Then
                    enviaemailatrasado(localizado, dataehoramarcacao, listadadosfuncionariostmp, listadadosempresastmp)
                End If

            End If
        End If
        FrmTelaPrincipal.StatusServidor.ForeColor = Color.Green
        If ModoOffline = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Ponto Marcado! Cód:" & localizado & " " & dataehoramarcacao
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Ponto OFFLINE Marcado! Cód:" & localizado & " " & dataehoramarcacao
            LblIP.Text = "MODO OFFLINE"
            LblIP.ForeColor = Color.Red
        End If
        DoEvents()

        Dim enviaemail As Boolean = Configuracoes.Retorna_opcao_padrao("28", App_Path())
        Dim emitesom As Boolean = Configuracoes.Retorna_opcao_padrao("23", App_Path())
        Dim imprimircomprovante As Boolean = Configuracoes.Retorna_opcao_padrao("22", App_Path())
        Executafuncoesaomarcarponto(enviaemail, emitesom, imprimircomprovante, nsr, localizado, dataehoramarcacao, motivo)
        '------- verificação marcações na lista virtual de inseridos ---------
        listahorariosinseridos.Add(nsr)
        listahorariosinseridos.Add(Format(dataehoramarcacao, "HH:mm"))
        listahorariosinseridos.Add(Format(dataehoramarcacao, "dd/MM/yyyy"))
        listahorariosinseridos.Add(localizado)
        listahorariosinseridos.Add("")
        listahorariosinseridos.Add("")
        '------- exibe msg na tela -------
        lblstatus.Text = "Ponto Marcado!"
        lblmensagem.Text = "Ponto Marcado!"
        DoEvents()
    End Sub


    ''' <summary>
    ''' Builds an HTML-style late notice from the employee record (entry 3 is the name, entry 57 the
    ''' company) and the company header. It sends the notice to the first non-blank of company
    ''' entries 33, 32 and 31.
    ''' </summary>
    Private Sub enviaemailatrasado(codfuncionario As String, dataatual As DateTime, listadadosTODOSfuncionarios As List(Of String), listadadosempresas As List(Of String))
        Dim listafuncionariolocalizado As New List(Of String)
        listafuncionariolocalizado = Relatorios.Retornadadosfuncionarionalista(codfuncionario, listadadosTODOSfuncionarios)
        If listadadosTODOSfuncionarios.Count >= 3 Then
            Dim nomefuncionario As String = listafuncionariolocalizado.Item(3)
            Dim Empresafuncionario As String = listafuncionariolocalizado.Item(57)
            Dim listadadosfuncionarioempresa As New List(Of String)
            listadadosfuncionarioempresa = Relatorios.Retornadadosempresanalista(Empresafuncionario, listadadosempresas)
            Dim cabecalho = FuncoesPrincipais.Utilitarios.Retornacabecalhoempresanalistaempresas(Empresafuncionario, listadadosempresas, True)
            Dim textodoemail As String = vbCrLf
            textodoemail &= "AVISO DE FUNCIONÁRIO ATRASADO <br> " & vbCrLf
            textodoemail &= "CÓDIGO:" & codfuncionario & " <br> " & vbCrLf
            textodoemail &= "NOME:" & nomefuncionario & " <br> " & vbCrLf
            textodoemail &= "DATA:" & Format(CDate(dataatual), "dd/MM/yyyy") & " <br> " & vbCrLf
            textodoemail &= "HORA:" & Format(CDate(dataatual), "HH:mm") & " <br> " & vbCrLf
            textodoemail &= "----------------------" & " <br> " & vbCrLf
            textodoemail &= cabecalho & " <br> " & vbCrLf
            textodoemail &= "----------------------" & " <br> " & vbCrLf
            textodoemail &= "Ponto Digital v. " + FrmSobre.lblversao.Text & " <br> " & vbCrLf
            textodoemail &= "Carbon System - www.fornecedor-sistema.example" & vbCrLf & " <br> " & vbCrLf

            Dim nomeemailclienteenvio As String = listadadosfuncionarioempresa.Item(33)
            If nomeemailclienteenvio = "" Then
                nomeemailclienteenvio = listadadosfuncionarioempresa.Item(32)
            End If
            If nomeemailclienteenvio = "" Then
                nomeemailclienteenvio = listadadosfuncionarioempresa.Item(31)
            End If
            If nomeemailclienteenvio.Trim <> "" Then
                lblstatus.Text = "EMAIL FUNCIONÁRIO ATRASADO"
                If funcoesEnvioSMTP.EnviarEmailSMTP("FUNCIONARIO ATRASADO (" & codfuncionario & ") " & nomefuncionario, textodoemail, nomeemailclienteenvio, True, False, "", Nothing) = False Then
                    FrmTelaPrincipal.StatusServidor.Text = "Erro ao Enviar E-mail de atraso. Verifique as configurações de envio de e-mail."

                End If

            Else
                FrmTelaPrincipal.StatusServidor.Text = "Email da Empresa Não Cadastrado. Cod Empresa: " & Empresafuncionario
            End If
        End If

    End Sub
    ''' <summary>
    ''' Counts the employee's marks in the server list for that date. One mark is compared with the
    ''' scheduled entry time plus toleranciaavisoatraso, and three marks with the return time (field
    ''' 5) plus the return tolerance. Two marks, or more than three, never count as late. Schedule
    ''' codes "", "XXXX" and "0000" mean no check, and any exception gives False.
    ''' </summary>
    Private Function verificasefuncionarioestaatrasadoColeta(localizado As String, dataehoramarcacao As Date, cargahoraria As String) As Boolean
        Dim totalMARCOUNODIA As Integer = 0
        '-----FUNCIONARIO TEM A QTD DE MARCACOES QUE PRECISA?
        Dim listainseridos As New List(Of String)

        listainseridos = classeinseridos.Retornalistainseridosnadata(dataehoramarcacao, tipobasedados, ConexaoClienteCrypt)
        Try
            totalMARCOUNODIA = Retornatotalmarcacoesfuncionarionalista(localizado, listainseridos, dataehoramarcacao)
            Select Case totalMARCOUNODIA
                Case 1
                    Dim chdodia = Relatorios.Retornachdodianalista(dataehoramarcacao, cargahoraria, listachcompletacargashorariastmp)
                    If chdodia <> "" And chdodia <> "XXXX" And chdodia <> "0000" Then
                        Dim horaentrada = Relatorios.Retornadadoshorariosnalista(chdodia, listahorarioscompletatmp)(3)
                        ' The scheduled time is placed on today's date with 00 seconds before the
                        ' tolerance is added.
                        horaentrada = Format(Now, "dd/MM/yyyy") & " " & horaentrada & ":00"
                        ' Only a strictly later mark counts: with entry at 08:00 and 10 minutes'
                        ' tolerance, 08:10:00 is on time and 08:10:01 is late.
                        If dataehoramarcacao > CDate(horaentrada).AddMinutes(toleranciaavisoatraso) Then
                            Return True
                        End If
                    End If
                Case 2 'possui saida almoço
                    Return False
                Case 3
                    Dim chdodia = Relatorios.Retornachdodianalista(dataehoramarcacao, cargahoraria, listachcompletacargashorariastmp)
                    If chdodia <> "" And chdodia <> "XXXX" And chdodia <> "0000" Then
                        Dim horaiso As String = Relatorios.Retornadadoshorariosnalista(chdodia, listahorarioscompletatmp)(5)
                        ' The return time is used only when it parses as a time.
                        If IsDate(horaiso & ":00") Then
                            horaiso = Format(Now, "dd/MM/yyyy") & " " & horaiso & ":00"
                            If dataehoramarcacao > CDate(horaiso).AddMinutes(toleranciaavisoatrasoretorno) Then
                                Return True
                            End If
                        End If
                    End If
                Case Else

                    Return False
            End Select
            Return False
        Catch ex As Exception
            Dim errtxt = Err.Description

            Return False
        End Try


    End Function

    ''' <summary>
    ''' Returns offset 58 of the record whose offset 0 equals the code, walking 68 entries at a
    ''' time. No match gives an empty string, which confirmamarcacaofuncionario shows as a missing
    ''' schedule.
    ''' </summary>
    Private Function Retornacargahorariafuncionarionalista(localizado As String, listadadosfuncionariostmp As List(Of String)) As String
        For a = 0 To listadadosfuncionariostmp.Count + 1 Step 67
            If localizado = listadadosfuncionariostmp(a + 0) Then
                Return listadadosfuncionariostmp(a + 58)
            End If
            a = a + 1
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Counts the records for this code whose offset 1 falls on the same calendar day, six entries
    ''' per record.
    ''' </summary>
    Private Function Retornatotalmarcacoesfuncionarionalista(localizado As String, listainseridostmp As List(Of String), ByVal datamarcacao As Date) As Integer
        Dim retornofuncao As Integer = 0
        For a = 0 To listainseridostmp.Count - 1 Step 5
            If localizado = listainseridostmp(a + 3) Then
                If datamarcacao.Date = CDate(listainseridostmp(a + 1)).Date Then
                    retornofuncao += 1
                End If
            End If
            a = a + 1
        Next
        Return retornofuncao
    End Function
    ''' <summary>
    ''' Runs the optional actions in a fixed order: sound, confirmation e-mail, printed receipt.
    ''' </summary>
    Private Sub Executafuncoesaomarcarponto(enviaemail As Boolean, emitesom As Boolean, imprimircomprovante As Boolean, nsr As Integer, codigofuncionario As String, data As DateTime, motivo As String)
        If emitesom = True Then
            emitesompontomarcado()
        End If
        If enviaemail = True Then
            funcoesEnvioSMTP.Enviaremailconfimacaodeponto(nsr, codigofuncionario, False)
        End If
        If imprimircomprovante = True Then
            imprimecomprovantedemarcacaodeponto(nsr)
        End If

    End Sub
    ''' <summary>
    ''' The NSR is kept in codigotmp because the PrintPage handler gets no argument for it. Print
    ''' raises that handler, and any exception ends in a status message.
    ''' </summary>
    Public Sub imprimecomprovantedemarcacaodeponto(nsr As String)
        Try
            codigotmp = nsr
            Printcomprovante.DocumentName = "Comprovante de Ponto"

            Printcomprovante.Print()

        Catch ex As Exception
            Dim erro = Err.Description
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Imprimir Comprovante de Ponto NSR: (" & nsr & ")..." & Err.Description
        End Try
    End Sub
    ''' <summary>
    ''' Draws the receipt text for the NSR in codigotmp with a single call at (10, 2) in bold
    ''' Courier New 9. With option 158 on, nine extra line breaks and a dash are added at the end.
    ''' </summary>
    Private Sub Printcomprovante_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Printcomprovante.PrintPage
        Dim graphicsObj As Graphics = e.Graphics
        Dim valuecodigo As Integer = Convert.ToInt64(codigotmp)

        Dim Yposition As Integer = 2
        Dim Xposition As Integer = 10
        Dim fonteprinter As New Font("Courier New", 9, FontStyle.Bold)
        Dim textotmp As String = RetornaCorpoComprovante(valuecodigo, True)
        If Configuracoes.Retorna_opcao_padrao("158", App_Path()) = True Then
            textotmp = textotmp & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "-"
        End If
        textotmp = textotmp & vbCrLf

        graphicsObj.DrawString(textotmp, fonteprinter, Brushes.Black, Xposition, Yposition)

    End Sub
    ''' <summary>
    ''' Returns "0x" followed by the decimal value of each byte with no separators, so bytes 10 and
    ''' 255 give "0x10255".
    ''' </summary>
    Private Shared Function GetString(myBytes() As Byte) As String
        Dim textoconstruido As StringBuilder = New StringBuilder()
        textoconstruido.Append("0x")

        Array.ForEach(myBytes, Sub(item)
                                   textoconstruido.Append(item.ToString())
                               End Sub)

        Return textoconstruido.ToString()
    End Function
    ''' <summary>
    ''' Enter in a non-blank badge box starts the lookup; other keys are left to the text box.
    ''' </summary>
    Private Sub txtcodigodebarras_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcodigodebarras.KeyPress
        If txtcodigodebarras.Text.Trim <> "" Then
            If e.KeyChar = Convert.ToChar(Keys.Enter) Then
                verificacodigodebarras()
                Exit Sub

            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up the badge in the employee list. An empty result means unknown, and exactly three
    ''' entries is an error result whose entries 1 and 2 are shown. More than four entries is a
    ''' record whose entry 0, the employee code, is passed on with origin 1. Counts of one, two or
    ''' four are treated as not found.
    ''' </summary>
    Public Sub verificacodigodebarras()
        Try
            Dim listadadostmp As New List(Of String)
            listadadostmp = Relatorios.Retornadadosfuncionarionalistaviacodigobarras(txtcodigodebarras.Text.Trim, listadadosfuncionariostmp)
            If listadadostmp.Count = 0 Then
                lblstatus.Text = "Código de Barras Não Localizado!"
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro NÃO Localizado! C.Barras: (" & txtcodigodebarras.Text.Trim & ")"

                Me.Focus()
                txtcodigodebarras.Text = ""
                txtcodigodebarras.Focus()
                Exit Sub
            End If
            If listadadostmp.Count = 3 Then
                lblstatus.Text = "ERRO VERIFICANDO DADOS!"
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro NÃO Localizado! C.Barras: (" & txtcodigodebarras.Text.Trim & ")" & listadadostmp(1) & listadadostmp(2)

                txtcodigodebarras.Text = ""
                Me.Focus()
                Exit Sub
            End If
            If listadadostmp.Count > 4 Then
                Dim codigolocalizado = listadadostmp(0)

                Funcionariolocalizado(codigolocalizado, 1, listadadostmp)

            Else
                lblstatus.Text = "Cadastro NÃO Localizado!"
                FrmTelaPrincipal.StatusServidor.Text = "Cadastro NÃO Localizado! C.Barras: (" & txtcodigodebarras.Text.Trim & ")"
                txtcodigodebarras.Text = ""
                Me.Focus()
            End If
        Catch ex As Exception
            lblstatus.Text = "Erro ao Verificar Código de Barras "
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Verificar Código de Barras " & Err.Description
        End Try
    End Sub


    ''' <summary>
    ''' Stops the active reader before closing. In automatic collection mode it asks for
    ''' confirmation first and then ends the whole application.
    ''' </summary>
    Private Sub cmdsair_Click(sender As Object, e As EventArgs) Handles cmdsair.Click
        If coletaauto = True Then
            If MsgBox("O Sistema Foi Acessado em " & Chr(34) & "Modo Coleta" & Chr(34) & "!" & Chr(13) & "Saindo Desta tela o sistema será FECHADO!" & Chr(13) & "Deseja Realmente ABANDONAR o Sistema?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, nomeaplicativo) <> MsgBoxResult.Yes Then Exit Sub
        End If
        Select Case lblleitor.Text
            Case "1"

                Backgroundleituranitgen.CancelAsync()
                tempoverificaleitor.Stop()
                Temporenovabiometria.Stop()
                ' The 1000 passed to Capture as its timeout and the stop flags let a pending
                ' capture end and keep the worker from relaunching. The 7-second countdown keeps
                ' the window responsive through DoEvents meanwhile.
                temporeinicio = 1000
                m_biFIR = Nothing
                m_textFIR = Nothing
                m_hNewFIR = Nothing
                buscafinalizada = True
                saidasolicitada = True
                If Not IsNothing(t_send) Then
                    If t_send.IsAlive Then t_send.Abort()
                End If
                tempoleitura.Enabled = False

                Lblpressioneesc.Text = "DICA: COLOQUE DEDO NO SENSOR PARA FINALIZAR O LEITOR"
                Lblpressioneesc.ForeColor = Color.Green
                Dim temporegressivo As Integer = 7
                Do
                    lblstatus.Text = "Finalizando Coleta... Aguarde " & temporegressivo & " segundos"
                    DoEvents()
                    Thread.Sleep(1000)
                    temporegressivo -= 1
                Loop While (temporegressivo >= 1)
            Case "2"
                identificationControl.StopIdentification()
            Case "3"
                ' CIDBio is terminated and its pending capture cancelled.
                CIDBio.Terminate()
                bioid.CancelCapture()
        End Select
        NotifyIcon1.Visible = False
        If coletaauto = True Then Application.Exit()
        Me.Close()
    End Sub
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

    End Sub
    ''' <summary>
    ''' Clicking the tray icon leaves hidden mode and brings the form back, focusing the badge box
    ''' when it is visible.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseClick
        modooculto = False
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        If framecodigodebarras.Visible = True Then
            txtcodigodebarras.Focus()
        End If
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Escape switches to hidden mode: the form hides and leaves the taskbar. limpatela and
    ''' tempoleitura hide it again after each mark while the flag is set.
    ''' </summary>
    Private Sub RecepcaoBiometrica_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                modooculto = True
                Me.Hide()
                Me.ShowInTaskbar = False
        End Select
    End Sub

    ''' <summary>
    ''' Uploads the offline marks and keeps their count in contador for the completion handler.
    ''' </summary>
    Private Sub BackgroundPontoOffline_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundPontoOffline.DoWork
        contador = Verificamarcacoesrealizadasoffline()
        BackgroundPontoOffline.CancelAsync()
    End Sub
    ''' <summary>
    ''' A positive count is shown as two digits, so 7 appears as "07", and the IP label is refreshed
    ''' when online.
    ''' </summary>
    Private Sub BackgroundPontoOffline_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundPontoOffline.RunWorkerCompleted
        If contador > 0 Then
            Lblpressioneesc.Text = "Marcações OFFLINE INCLUÍDAS com sucesso! Total: " & Format(contador, "0#")
            If ModoOffline = False Then
                LblIP.Text = FuncoesPrincipais.Utilitarios.GetIpRemoto()
                LblIP.ForeColor = Color.Green
            End If
        End If
    End Sub
    Private Sub envia()


        sendEmail()


    End Sub
    ''' <summary>
    ''' Runs sendEm on a new thread, which enters the NBioAPI identification loop unless exit was
    ''' requested.
    ''' </summary>
    Private Sub sendEmail()
        Try
            t_send = New Thread(New ThreadStart(AddressOf Me.sendEm))
            t_send.Start()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub sendEm()
        If saidasolicitada = False Then
            iniciaidentificacaonitgen()

        Else
            t_send.Abort()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Loops while identificanitgen returns an empty string, which it does only when it throws.
    ''' "STOP" or an exit request ends the loop. Each empty result reports either not found, after a
    ''' one-second pause, or a prompt, depending on naolocalizado.
    ''' </summary>
    Private Sub iniciaidentificacaonitgen()

        If lblleitor.Text = "1" Then
            Dim retorno As String = ""
            While retorno = ""
                retorno = identificanitgen()
                If retorno = "STOP" Or saidasolicitada = True Then
                    Exit While
                End If
                If retorno <> "0" And retorno.Trim <> "" Then
                    If permiteoffline = True AndAlso ModoOffline = True Then
                        SetStatus("Ponto Temporário - Servidor OFFLINE", retorno, True)
                        DoEvents()
                        Exit While
                    Else
                        SetStatus("Impressão Digital Identificada", retorno, False)
                        DoEvents()
                    End If
                Else
                    If naolocalizado = False Then
                        Thread.Sleep(1000)
                        SetStatus("Funcionário Não Localizado", "", False)
                    Else
                        SetStatus("Coloque o Dedo no Leitor", "", False)
                    End If
                    DoEvents()
                End If
            End While
        End If
    End Sub

    ''' <summary>
    ''' Opens the serial port named by option 112 at 9600 baud with 8 data bits, no parity and one
    ''' stop bit, and reads three bytes into retornoproximidade as hex text. Any exception,
    ''' including a port that cannot open, hides the proximity icon and ends the worker with a
    ''' status message.
    ''' </summary>
    Private Sub proximidadesegundoplano_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles proximidadesegundoplano.DoWork
        Dim strRead As String
        Try
            Do While 1
                Dim a As Integer
                With SerialPort2
                    If .IsOpen Then .Close()
                    .PortName = Configuracoes.Retorna_opcaotexto_padrao("112", App_Path())
                    .BaudRate = "9600"
                    .Parity = Parity.None
                    .DataBits = "8"
                    .StopBits = StopBits.One
                    Me.SerialPort2.Open()
                    a = 0

                    Do
                        ' Each byte adds two hex digits, a byte below &H10 with its leading zero.
                        ' Bytes 01, 2A and 03 give "012A03", which RunWorkerCompleted turns into 76291.
                        ' ReadByte blocks until the port delivers data, and after three reads a is
                        ' always 3, so the outer loop ends on its first pass.
                        strRead = Hex(CByte(.ReadByte)).PadLeft(2, "0"c)
                        retornoproximidade &= strRead
                        a += 1
                    Loop While a <= 2
                    Me.SerialPort2.DiscardInBuffer()
                    .Close()
                End With
                If a = 3 Then
                    FrmTelaPrincipal.StatusServidor.Text = "Leitura por Proximidade Realizada com Sucesso! (" & retornoproximidade & ")"
                    Exit Do
                End If
                Thread.Sleep(500)
            Loop
        Catch ex As Exception
            Picproximidade.Visible = False
            FrmTelaPrincipal.StatusServidor.Text = "Não Foi Possível Abrir a Porta de Comunicação (Sensor Proximidade)! Porta Configurada: " & Configuracoes.Retorna_opcaotexto_padrao("112", App_Path())
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Turns the hex text into a number and looks it up as a badge code, so the card number must be
    ''' stored as the badge. A match goes to Funcionariolocalizado with origin 13; no match restarts
    ''' the clear timer. Empty text means the read failed.
    ''' </summary>
    Private Sub proximidadesegundoplano_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles proximidadesegundoplano.RunWorkerCompleted
        If retornoproximidade <> "" Then
            Dim temp As String = retornoproximidade
            ' retornoproximidade is a String, so the number is stored back as decimal text.
            retornoproximidade = CInt("&H" & temp)

            FrmTelaPrincipal.StatusServidor.Text = "Cartão de Proximidade Identificado com Sucesso!  Código: " & retornoproximidade
            lblstatus.Text = "Proximidade (" & retornoproximidade & ")"
            Dim listadadostmp As New List(Of String)
            listadadostmp = Relatorios.Retornadadosfuncionarionalistaviacodigobarras(retornoproximidade, listadadosfuncionariostmp)
            If listadadostmp.Count = 0 Then
                lblstatus.Text = "Cartão de Proximidade não cadastrado!"
                retornoproximidade = ""
                tempolimpatela.Start()

                Exit Sub
            End If
            Dim codigolocalizado = listadadostmp(0)
            retornoproximidade = ""
            Funcionariolocalizado(codigolocalizado, "13", listadadostmp)
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Não Foi Possível Abrir a Porta de Comunicação! Porta Configurada: " & Configuracoes.Retorna_opcaotexto_padrao("112", App_Path())
            lblstatus.Text = "ERRO SENSOR PROXIMIDADE"
        End If
        retornoproximidade = ""
    End Sub

    ''' <summary>
    ''' Hands a status to the UI thread after a 500 ms pause on the calling thread, and localizado
    ''' selects the action. "REINICIA" restarts capture through tempoleitura and "TENTE" through
    ''' Temporenovabiometria. An empty value only shows the text, plus a tray balloon and a restart
    ''' in hidden mode. Any other value is taken as an employee code for a biometric mark, with the
    ''' record reloaded.
    ''' </summary>
    Private Sub SetStatus(msgstatus As String, localizado As String, offline As Boolean)
        Try
            Dim del As MethodInvoker = Sub()
                                           Select Case localizado.Trim
                                               Case "REINICIA"
                                                   lblstatus.Text = msgstatus
                                                   tempoleitura.Start()
                                               Case "TENTE"
                                                   lblstatus.Text = msgstatus
                                                   Temporenovabiometria.Start()
                                               Case ""
                                                   lblstatus.Text = msgstatus
                                                   If modooculto = True Then
                                                       NotifyIcon1.ShowBalloonTip(2000, "Ponto Digital", msgstatus, ToolTipIcon.Info)
                                                       Backgroundleituranitgen.CancelAsync()
                                                       tempoleitura.Start()
                                                   End If
                                                   DoEvents()

                                               Case Else
                                                   Me.Show()
                                                   DoEvents()
                                                   Funcionariolocalizado(localizado, 2, Nothing)

                                           End Select
                                       End Sub
            System.Threading.Thread.Sleep(500)
            Me.BeginInvoke(del)
        Catch e As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Alterar Status do Leitor Biométrico..."

        End Try
    End Sub

    ''' <summary>
    ''' Opens the AUTO device, starts the capture worker when it is idle, and returns "STOP" either
    ''' way; only an exception returns an empty string. The actual capture and match happen in
    ''' Backgroundleituranitgen_DoWork.
    ''' </summary>
    Private Function identificanitgen() As String
        Dim WOP = New NBioAPI.Type.WINDOW_OPTION()
        Dim hNewFIR As NBioAPI.Type.HFIR
        Try
            naolocalizado = False
            WOP.WindowStyle = NBioAPI.Type.WINDOW_STYLE.INVISIBLE
            m_NBioAPI.OpenDevice(NBioAPI.Type.DEVICE_ID.AUTO)
            hNewFIR = Nothing
            If saidasolicitada = True Then
                m_NBioAPI.CloseDevice(NBioAPI.Type.DEVICE_ID.AUTO)
                Return "STOP"
            End If
            If Backgroundleituranitgen.IsBusy = False Then Backgroundleituranitgen.RunWorkerAsync()
            Return "STOP"
        Catch ex As Exception
            Return ""

        End Try

    End Function
    Public Function myCallback(ByRef cbParam0 As NBioAPI.IndexSearch.CALLBACK_PARAM_0, userParam As IntPtr) As UInteger
        Return Convert.ToUInt32(0)
    End Function

    ''' <summary>
    ''' Reacts to NBioAPI return codes, compared as text against numbers. Some codes are ignored,
    ''' some cancel the worker and restart capture through a timer, 1286 retries through SetStatus,
    ''' and any code not listed shows the library's error description with the code.
    ''' </summary>
    Public Sub DisplayErrorMsg(retorno As UInteger)
        Select Case retorno.ToString()
            Case 2
            Case 513
                MsgBox("Operação Cancelada pelo usuário!", MsgBoxStyle.Information, nomeaplicativo)
            Case 4
                Backgroundleituranitgen.CancelAsync()
                Thread.Sleep(1000)
                Temporenovabiometria.Start()
            Case 515, 516
                Backgroundleituranitgen.CancelAsync()
                Thread.Sleep(1000)
                tempoleitura.Start()
            Case 261
            Case 1286
                SetStatus("Tente Novamente", "TENTE", False)
            Case 1284
                MsgBox("Banco de dados de impressões Nitgen Não Encontrado!" & Chr(13) & "Cadastre ao menos uma impressão digital!", MsgBoxStyle.Information, nomeaplicativo)
            Case Else
                MessageBox.Show(NBioAPI.Error.GetErrorDescription(retorno) & " [" & retorno.ToString() & "]", "Erro!", MessageBoxButtons.OK, MessageBoxIcon.[Error])
        End Select
    End Sub

    ''' <summary>
    ''' One capture-and-match cycle on a worker thread. Capture runs with an invisible window and
    ''' temporeinicio as its timeout. A return of &amp;H506 (the same value as 1286 in
    ''' DisplayErrorMsg) restarts through tempoleitura, and other errors go to DisplayErrorMsg. A
    ''' captured print is searched in the IndexSearch cache, where ID 0 or an error counts as not
    ''' found.
    ''' </summary>
    Private Sub Backgroundleituranitgen_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Backgroundleituranitgen.DoWork
        If lblleitor.Text <> "1" Then Exit Sub
        Dim retornoctrl As UInteger
        Dim fpIndex_ As New NITGEN.SDK.NBioBSP.NBioAPI.IndexSearch.FP_INFO
        Dim WOP = New NBioAPI.Type.WINDOW_OPTION()
        Dim hNewFIR_local As NBioAPI.Type.HFIR
        WOP.WindowStyle = NBioAPI.Type.WINDOW_STYLE.INVISIBLE
        hNewFIR_local = Nothing
        Dim callBackInfo As NBioAPI.IndexSearch.CALLBACK_INFO_0 = New NBioAPI.IndexSearch.CALLBACK_INFO_0
        Try
            retornoctrl = m_NBioAPI.Capture(hNewFIR_local, temporeinicio, WOP)

            If CInt(retornoctrl.ToString) <> 0 Then
                If retornoctrl = &H506 Then
                    Backgroundleituranitgen.CancelAsync()
                    tempoleitura.Start()
                    Exit Sub
                Else
                    DisplayErrorMsg(retornoctrl)
                End If


            Else
                retornoctrl = m_IndexSearch.IdentifyData(hNewFIR_local, Convert.ToUInt32(5), fpIndex_, callBackInfo)
                If CInt(retornoctrl.ToString) <> 0 Or fpIndex_.ID.ToString = "0" Then
                    naolocalizado = True
                    DoEvents()
                    System.Threading.Thread.Sleep(500)
                    If retornoctrl = &H506 Then

                        Backgroundleituranitgen.CancelAsync()
                        System.Threading.Thread.Sleep(1000)
                        tempoleitura.Start()
                        Exit Sub
                    End If
                    SetStatus("Funcionário Não Localizado", "REINICIA", False)
                Else
                    ' A match always sets buscafinalizada, so the completion handler does not
                    ' relaunch; the offline branch differs only in its status text.
                    If permiteoffline = True AndAlso ModoOffline = True Then
                        buscafinalizada = True
                        SetStatus("Ponto Temporário - Servidor OFFLINE", fpIndex_.ID.ToString, True)
                        DoEvents()
                        Exit Sub
                    Else
                        SetStatus("Impressão Digital Identificada", fpIndex_.ID.ToString, False)
                        DoEvents()
                        buscafinalizada = True
                    End If
                End If
            End If

        Catch ex As Exception
            Dim retorno = Err.Description
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Reinicializar Identificação Biométrica (Nitgen)..." & retorno
            lblstatus.Text = "Erro Reinicio Nitgen "
        End Try
    End Sub


    ''' <summary>
    ''' Relaunches capture while no identification has finished, so the worker loops until a match,
    ''' an error that sets the flag, or exit.
    ''' </summary>
    Private Sub Backgroundleituranitgen_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Backgroundleituranitgen.RunWorkerCompleted
        If lblleitor.Text <> "1" Then Exit Sub
        If buscafinalizada = False Then
            Backgroundleituranitgen.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' One-shot restart: it cancels any running cycle, hides to the tray in hidden mode, and starts
    ''' a new cycle if the worker is idle.
    ''' </summary>
    Private Sub tempoleitura_Tick(sender As Object, e As EventArgs) Handles tempoleitura.Tick
        If lblleitor.Text <> "1" Then Exit Sub
        Backgroundleituranitgen.CancelAsync()
        If modooculto = True Then
            Me.Hide()
            NotifyIcon1.Visible = True
            NotifyIcon1.Text = "Coleta de Ponto"
        End If
        If Backgroundleituranitgen.IsBusy = False Then Backgroundleituranitgen.RunWorkerAsync()
        tempoleitura.Stop()
        DoEvents()
    End Sub

    ''' <summary>
    ''' One-shot: runs the identification loop on the UI thread and then stops itself.
    ''' </summary>
    Private Sub Temporenovabiometria_Tick(sender As Object, e As EventArgs) Handles Temporenovabiometria.Tick
        iniciaidentificacaonitgen()
        Temporenovabiometria.Stop()
    End Sub

    ''' <summary>
    ''' Minimizing the window counts as hidden mode, so later resets hide the form instead of
    ''' leaving it shown.
    ''' </summary>
    Private Sub RecepcaoBiometrica_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Minimized Then

            modooculto = True
        End If
    End Sub


    ''' <summary>
    ''' Watchdog: starts a capture cycle whenever the worker is idle, whatever the value of
    ''' buscafinalizada.
    ''' </summary>
    Private Sub tempoverificaleitor_Tick(sender As Object, e As EventArgs) Handles tempoverificaleitor.Tick
        If Backgroundleituranitgen.IsBusy = False Then Backgroundleituranitgen.RunWorkerAsync()
    End Sub

    Private Sub RecepcaoBiometrica_GotFocus(sender As Object, e As EventArgs) Handles MyBase.GotFocus

    End Sub

    Private Sub picfoto_Click(sender As Object, e As EventArgs) Handles picfoto.Click

    End Sub

    ''' <summary>
    ''' Closes this form and opens sensor detection on the messages form.
    ''' </summary>
    Private Sub CmdDetectaSensor_Click(sender As Object, e As EventArgs) Handles CmdDetectaSensor.Click
        Me.Close()
        FrmMensagens.Show()
        FrmMensagens.DetectarSensorBiometrico()
    End Sub

    ''' <summary>
    ''' Checks an RSA SHA-1 signature over the UTF-16 bytes of text, using the public key of the
    ''' certificate file at certPath.
    ''' </summary>
    Private Shared Function Verify(text As String, signature As Byte(), certPath As String) As Boolean
        Dim certificate As New System.Security.Cryptography.X509Certificates.X509Certificate2(certPath)
        Dim algorithm As System.Security.Cryptography.RSACryptoServiceProvider = DirectCast(certificate.PublicKey.Key, System.Security.Cryptography.RSACryptoServiceProvider)

        Dim sha1 As New System.Security.Cryptography.SHA1Managed()

        Dim data As Byte() = New System.Text.UnicodeEncoding().GetBytes(text)
        Dim hash As Byte() = sha1.ComputeHash(data)

        Return algorithm.VerifyHash(hash, System.Security.Cryptography.CryptoConfig.MapNameToOID("SHA1"), signature)

    End Function

    ''' <summary>
    ''' Signs the UTF-16 bytes of text with RSA over SHA-1, using the private key of a certificate
    ''' in the current user's personal store whose subject contains certSubject. When several
    ''' certificates match, the last one listed wins; when none matches, the result is Nothing.
    ''' </summary>
    Public Shared Function Sign(text As String, certSubject As String) As Byte()
        Dim store As New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreName.My, System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        store.Open(System.Security.Cryptography.X509Certificates.OpenFlags.[ReadOnly])

        Dim algorithm As System.Security.Cryptography.RSACryptoServiceProvider = Nothing

        For Each certificate As X509Certificate2 In store.Certificates
            If certificate.Subject.Contains(certSubject) Then
                algorithm = DirectCast(certificate.PrivateKey, System.Security.Cryptography.RSACryptoServiceProvider)
            End If
        Next

        If algorithm Is Nothing Then
            Return Nothing
        End If

        Dim sha1 As New System.Security.Cryptography.SHA1Managed()

        Dim data As Byte() = New System.Text.UnicodeEncoding().GetBytes(text)
        Dim hash As Byte() = sha1.ComputeHash(data)

        Return algorithm.SignHash(hash, System.Security.Cryptography.CryptoConfig.MapNameToOID("SHA1"))
    End Function

    ''' <summary>
    ''' Carries the CIDBio CaptureAndIdentify result out of the background task: return code,
    ''' matched ID, score and quality.
    ''' </summary>
    Public Structure IdentifyRet
        Public ret As ControliD.RetCode
        Public id As Long
        Public score As Integer
        Public quality As Integer
    End Structure
    ''' <summary>
    ''' Runs CaptureAndIdentify off the UI thread and awaits it, so the form stays responsive while
    ''' the CIDBio reader waits for a finger. A negative code restarts the one-shot timer; otherwise
    ''' the matched ID is taken as the employee code and marked with origin 2.
    ''' </summary>
    Public Async Function IniciaBuscanoSensorBIOIDAsync() As Task

        lblstatus.Text = "Coloque o Dedo no Leitor"

        Dim ret As IdentifyRet = Await Task.Run(Function()
                                                    Try
                                                        Dim vMatchedID As Long
                                                        Dim vScore As Integer
                                                        Dim vQuality As Integer

                                                        Return New IdentifyRet With {
                                                        .ret = bioid.CaptureAndIdentify(vMatchedID, vScore, vQuality),
                                                        .id = vMatchedID,
                                                        .score = vScore,
                                                        .quality = vQuality}
                                                    Catch
                                                    End Try
                                                End Function)
        If ret.ret < 0 Then
            lblstatus.Text = "NÃO LOCALIZADO!"
            DoEvents()
            temporeiniciaBIOID.Start()
            Exit Function
        End If
        Dim codigolocalizado As String = ret.id
        FrmTelaPrincipal.StatusServidor.Text = "Código Localizado: " & ret.id & " (Nível de Busca: " & ret.score & ", Qualidade: " & ret.quality & ")"
        lblstatus.Text = "LOCALIZADO: " & codigolocalizado
        Dim listadadosafTMP As New List(Of String)
        listadadosafTMP = Relatorios.Retornadadosfuncionarionalista(codigolocalizado, listadadosfuncionariostmp)
        Funcionariolocalizado(codigolocalizado, 2, listadadosafTMP)
    End Function

    ''' <summary>
    ''' The timer is one-shot: it disables itself before the search. It is started again by a failed
    ''' search, a refused mark, limpatela or the end of Funcionariolocalizado.
    ''' </summary>
    Private Async Sub temporeiniciaBIOID_TickAsync(sender As Object, e As EventArgs) Handles temporeiniciaBIOID.Tick
        temporeiniciaBIOID.Enabled = False

        Await IniciaBuscanoSensorBIOIDAsync()
    End Sub

End Class
