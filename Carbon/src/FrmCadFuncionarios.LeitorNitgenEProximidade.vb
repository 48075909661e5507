' Handles the employee form's biometric and card inputs: enrolling a Nitgen fingerprint, keeping
' the fingerprint index on disk, and reading a proximity card over a serial port, along with the
' form's search, schedule and interval handlers. The index lives in m_IndexSearch and is mirrored
' by listSearchDB, whose rows (ID, finger, sample) capturaimpressaonitgen appends after each
' enrollment. salvaimpressaobancodedadoslocal writes those rows to a .FID file beside the .ISDB
' index, and carregabancodedadosnitgen reads them back. Searches through CarbonFind1 set tipobusca
' first, so CarbonFind1_TextChanged knows which field the result fills. The card read runs on a
' BackgroundWorker that fills retornoproximidade, and the completion handler converts it, checks
' it for duplicates and clears it.
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports Newtonsoft.Json
Imports NITGEN.SDK.NBioBSP

Partial Public Class FrmCadFuncionarios
    Inherits System.Windows.Forms.Form


#Region "Dispositivo Biométrico - Leitor Nitgen"

    ''' <summary>
    ''' Enrolls one fingerprint for the employee in codigo and returns True only when it has been
    ''' captured, saved with the record and added to the index. Order of work: apply the INI quality
    ''' and security settings, reopen the reader, validate the code, enroll, store the text FIR,
    ''' save the record, and then add the FIR to m_IndexSearch. The new index rows are appended to
    ''' listSearchDB so a later local save writes them to the .FID file.
    ''' </summary>
    Private Function capturaimpressaonitgen(ByVal codigo As String) As Boolean
        Dim m_ID As UInteger
        Dim target As Short
        target = 255
        Dim status_Renamed As UInteger
        Dim myModuleInfo As NBioAPI.Type.INIT_INFO_0
        status_Renamed = m_NBioAPI.GetInitInfo(myModuleInfo)
        Dim local_config_ini = FuncoesGerais.App_Path() & "config.ini"
        Dim qualidadeimpressao As String
        qualidadeimpressao = Configuracoes.Ler_INI("Nitgen", "01", FuncoesGerais.App_Path)
        Dim qualidadecaptura As Integer

        Dim seguranca As String
        seguranca = Configuracoes.Ler_INI("Nitgen", "02", FuncoesGerais.App_Path)
        Dim Segurancacota As Integer


        ' A blank INI value falls back to 5 for both settings. With quality "7", the enroll
        ' quality sent to the reader becomes 70; with a blank value it becomes 50.
        If qualidadeimpressao <> "" Then qualidadecaptura = CInt(qualidadeimpressao) Else qualidadecaptura = 5
        If seguranca <> "" Then Segurancacota = CInt(seguranca) Else Segurancacota = 5


        ' When the current settings cannot be read, nothing is written to the module, but the
        ' method still goes on to open the device and enroll.
        If CInt(status_Renamed.ToString) <> 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Gravar Segurança Nitgen!"
        Else
            Try
                ' A negative setting such as "-1" gives -10, which Convert.ToUInt32 rejects with
                ' an overflow. The Catch then stops the capture before anything is enrolled.
                myModuleInfo.EnrollImageQuality = Convert.ToUInt32(qualidadecaptura * 10)
                myModuleInfo.VerifyImageQuality = Convert.ToUInt32(30)
                myModuleInfo.DefaultTimeout = Convert.ToUInt32(10000)
                myModuleInfo.SecurityLevel = Convert.ToUInt32(Segurancacota)
            Catch
                MessageBox.Show("Parâmetros Inválidos")
                Return False
            End Try
            status_Renamed = m_NBioAPI.SetInitInfo(myModuleInfo)
            If CInt(status_Renamed.ToString) = 0 Then
                FrmTelaPrincipal.StatusServidor.Text = "Configurações Nitgen Gravadas Com Sucesso!"
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Erro ao Gravar Informações Nitgen!"
            End If
        End If
        target = 255

        ' Closes whatever device the previous call opened before opening again. m_OpenedDeviceID
        ' records the opened device so the next call knows what to close.
        m_NBioAPI.CloseDevice(m_OpenedDeviceID)
        status_Renamed = m_NBioAPI.OpenDevice(target)
        If CInt(status_Renamed.ToString) = 0 Then
            m_OpenedDeviceID = target
            FrmTelaPrincipal.StatusServidor.Text = "Leitor Nitgen Iniciado com Sucesso!"
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Iniciar Dispositivo Biométrico (Nitgen)"
        End If

        Try
            ' Codes that fail to parse, as well as codes that parse to zero, both end up in the
            ' Catch below. The capture then stops with the same message in either case.
            If Convert.ToInt32(codigo, 10) = 0 Then
                Throw New Exception()
            End If

        Catch
            MessageBox.Show("Código ID deve ser maior que zero", "Error!", _
             MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        m_ID = Convert.ToUInt32(codigo, 10)

        m_NBioAPI.OpenDevice(target)

        Dim payLoad As NBioAPI.Type.FIR_PAYLOAD = New NBioAPI.Type.FIR_PAYLOAD
        ' The payload stored inside the FIR comes from the code label on the form, not from the
        ' codigo argument.
        payLoad.Data = lblcodigo.Text
        status_Renamed = m_NBioAPI.Enroll(m_hNewFIR, m_hNewFIR, payLoad)

        ' Any nonzero Enroll status ends the capture. Status 261 gets its own message text, and
        ' every other status is shown as a number. The device is closed on this path.
        If (CInt(status_Renamed.ToString) <> 0) Then

            If status_Renamed = 261 Then
                FrmTelaPrincipal.StatusServidor.Text = "Erro capturando digital Nitgen! Leitor DESCONECTADO! "
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Erro capturando digital Nitgen: " & status_Renamed
            End If

            m_NBioAPI.CloseDevice(target)
            Return False
        End If
        ' The same enrolled handle is exported twice, once as binary into m_biFIR and once as
        ' text. Only the text form is written into txtimpressaodigital, and from there it is saved
        ' with the employee record.
        m_NBioAPI.GetFIRFromHandle(m_hNewFIR, m_biFIR)
        m_NBioAPI.GetTextFIRFromHandle(m_hNewFIR, m_textFIR, True)
        txtimpressaodigital.Text = m_textFIR.TextFIR

        ' The record is saved before AddFIR runs. If AddFIR then fails, the saved record already
        ' holds the new fingerprint text, even though the index has no entry for it.
        modificaregistrofuncionarios(True)
        SalvarRegistroFuncionario()

        FrmTelaPrincipal.StatusServidor.Text = "Captura Realizada com Sucesso!"
        piccapturada.Visible = True
        picnaocapturada.Visible = False

        Dim arrFPInfo As NBioAPI.IndexSearch.FP_INFO() = Nothing
        ' Add FIR To DB

        ' Add FIR To DB
        status_Renamed = m_IndexSearch.AddFIR(m_hNewFIR, m_ID, arrFPInfo)
        If CInt(status_Renamed.ToString) <> 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Capturar Impressão Digital Nitgen"
            Return False
        End If

        ' Show enrolled FP
        Dim i As Integer
        ' Each entry becomes a row of ID, FingerID and SampleNumber. These are the three columns
        ' that salvaimpressaobancodedadoslocal writes to the .FID file.
        For i = 0 To arrFPInfo.GetUpperBound(0)
            Dim FPInfo As NBioAPI.IndexSearch.FP_INFO = arrFPInfo(i)
            Dim newItem As New ListViewItem
            newItem.Text = CStr(FPInfo.ID)
            newItem.SubItems.Add(CStr(FPInfo.FingerID))
            newItem.SubItems.Add(CStr(FPInfo.SampleNumber))
            listSearchDB.Items.Add(newItem)
        Next
        codigo = Convert.ToString(Convert.ToInt32(codigo) + 1)
        Return True
    End Function

    ''' <summary>
    ''' Writes the in-memory index to basenitgenfuncionarios.ISDB and the listSearchDB rows to a
    ''' matching .FID file. When tmp copies of both files already exist, it also refreshes them. It
    ''' returns True only when the saved .FID file and the main file checked afterwards both exist.
    ''' </summary>
    Function salvaimpressaobancodedadoslocal() As Boolean
        Dim statusmetodo As UInteger
        statusmetodo = Convert.ToUInt32(0)

        Dim backupdirectory As String = ""
        Dim backupfile As String = ""
        Dim backupfiletmp As String = ""
        Dim local_config_ini As String = FuncoesGerais.App_Path() & "config.ini"
        ' The folder comes from the "caminho" key, or the application path when that key is blank,
        ' and always gets a trailing backslash. For example, "D:\bio" gives
        ' "D:\bio\basenitgenfuncionarios.ISDB" and the tmp file
        ' "D:\bio\basenitgenfuncionariostmp.ISDB".
        backupdirectory = Configuracoes.Ler_INI("Nitgen", "caminho", FuncoesGerais.App_Path)
        If backupdirectory.Trim = "" Then backupdirectory = FuncoesGerais.App_Path
        If Not backupdirectory.EndsWith("\") Then backupdirectory = backupdirectory & "\"
        backupfile = backupdirectory & "basenitgenfuncionarios.ISDB"
        backupfiletmp = backupdirectory & "basenitgenfuncionariostmp.ISDB"
        FrmTelaPrincipal.StatusServidor.Text = "Gravando Base de Dados de Impressões Localmente..."


        ' Lets the status text repaint before SaveDBToFile keeps the UI thread busy.
        Application.DoEvents()


        statusmetodo = m_IndexSearch.SaveDBToFile(backupfile)
        If CInt(statusmetodo.ToString) <> 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Erro Salvando impressão Nitgen - " & statusmetodo
            Return False
        Else




            ' Swaps only the extension, so the row list is saved as basenitgenfuncionarios.FID
            ' next to the index file.
            backupfile = IO.Path.ChangeExtension(backupfile, "FID")


            Dim fs As IO.FileStream
            ' FileMode.Create overwrites any earlier .FID file, so the file always matches the
            ' rows currently in listSearchDB.
            fs = New IO.FileStream(backupfile, IO.FileMode.Create)
            Dim sw As IO.StreamWriter
            sw = New IO.StreamWriter(fs)
            Dim i0 As Integer


            For i0 = 0 To listSearchDB.Items.Count - 1
                ' One line for each row, with ID, finger and sample separated by tabs, for example
                ' "12", tab, "1", tab, "0". carregabancodedadosnitgen splits each line on the tab
                ' to rebuild the list.
                sw.WriteLine(listSearchDB.Items(i0).Text & vbTab & listSearchDB.Items(i0).SubItems(1).Text & vbTab & listSearchDB.Items(i0).SubItems(2).Text)

            Next
            sw.Close()
            fs.Close()

            'reescreve arquivo com ponteiros
            Dim modificou As Boolean
            modificou = False
            Dim arquivoorignal As String = backupfile
            backupfile = backupdirectory & "basenitgenfuncionarios.ISDB"
            backupfiletmp = backupdirectory & "basenitgenfuncionariostmp.ISDB"
            If ArquivoExiste(backupfile) And ArquivoExiste(backupfiletmp) Then
                ' File.Replace needs the destination to exist, which is why both copies are
                ' checked first. The freshly saved file takes the place of the tmp copy, and the
                ' previous tmp contents are kept as a ".tmp" backup. The main copy is then written
                ' back from the tmp copy.
                System.IO.File.Replace(backupfile, backupfiletmp, backupfile & ".tmp")
                System.IO.File.Copy(backupfiletmp, backupfile)


                ' Repeats the same swap for the .FID pair, so the index copies and the row-list
                ' copies are refreshed together.
                backupfile = IO.Path.ChangeExtension(backupfile, "FID")
                backupfiletmp = IO.Path.ChangeExtension(backupfiletmp, "FID")

                System.IO.File.Replace(backupfile, backupfiletmp, backupfile & ".tmp")
                System.IO.File.Copy(backupfiletmp, backupfile)

            End If
            ' When the swap block ran, backupfile now names the main .FID file; otherwise it still
            ' names the main .ISDB file. The result therefore depends on whichever of the two the
            ' path points to at this moment.
            Dim arquivodestino As String = backupfile
            If ArquivoExiste(arquivoorignal) And ArquivoExiste(arquivodestino) Then

                FrmTelaPrincipal.StatusServidor.Text = "Operação realizada com sucesso! (Impressão Digital Armazenada Localmente)"
                Return True
            Else
                Return False
            End If

        End If
    End Function
    ''' <summary>
    ''' Only checks that the index file exists in the configured folder. It loads nothing. When the
    ''' file is missing, the ErrorProvider marks the fingerprint button with the full path that was
    ''' checked.
    ''' </summary>
    Public Function inicialeitornitgen() As Boolean
        Dim local_config_ini As String = FuncoesGerais.App_Path() & "config.ini"
        Dim backupdirectory As String = ""
        Dim backupfile As String = ""
        Dim backupfilefid As String = ""
        backupdirectory = Configuracoes.Ler_INI("Nitgen", "caminho", local_config_ini)
        If backupdirectory.Trim = "" Then backupdirectory = FuncoesGerais.App_Path()
        If Not backupdirectory.EndsWith("\") Then backupdirectory = backupdirectory & "\"
        Dim backupfilenitg As String = backupdirectory & "basenitgenfuncionarios.ISDB"

        backupfile = backupdirectory & "basenitgenfuncionarios.ISDB"
        backupfilefid = backupdirectory & "basenitgenfuncionarios.FID"


        If ArquivoExiste(backupfile) Then
            Return True
        Else
            epErro.SetError(cmdimpressaodigital, "Base de dados de Impressões Não Encontrada!" & vbCr & "Caminho:" & backupfile)
            Return False
        End If
    End Function
    ''' <summary>
    ''' Loads the on-disk index into m_IndexSearch and rebuilds listSearchDB from the .FID file. It
    ''' returns True only when both steps succeed. listSearchDB is visible only while it is being
    ''' filled.
    ''' </summary>
    Private Function carregabancodedadosnitgen(ByVal mensagem As Boolean) As Boolean

        Dim status_Renamed As UInteger
        status_Renamed = m_IndexSearch.InitEngine()
        Dim local_config_ini As String = FuncoesGerais.App_Path() & "config.ini"
        ' An engine start failure is shown only as its raw status number. Loading still continues
        ' after it.
        If CInt(status_Renamed.ToString) <> 0 Then
            FrmTelaPrincipal.StatusServidor.Text = status_Renamed
        End If


        Dim version As NBioAPI.Type.VERSION = New NBioAPI.Type.VERSION
        m_NBioAPI.GetVersion(version)

        listSearchDB.Visible = True
        listSearchDB.Items.Clear()
        Dim statusmetodo As UInteger
        statusmetodo = Convert.ToUInt32(0)
        Dim backupdirectory As String = ""
        Dim backupfile As String = ""
        backupdirectory = Configuracoes.Ler_INI("Nitgen", "caminho", local_config_ini)
        If backupdirectory.Trim = "" Then backupdirectory = FuncoesGerais.App_Path
        If Not backupdirectory.EndsWith("\") Then backupdirectory = backupdirectory & "\"
        backupfile = backupdirectory & "basenitgenfuncionarios.ISDB"
        ' With no index file, the current index is saved so the base files get created. The list
        ' was cleared just above, so the .FID file written here has no rows. The method still
        ' returns False.
        If Not ArquivoExiste(backupfile) Then
            FrmTelaPrincipal.StatusServidor.Text = "Banco de dados de impressões Nitgen Local Não Encontrado!"
            salvaimpressaobancodedadoslocal()
            Return False
        End If

        listSearchDB.Items.Clear()
        ' ClearDB
        m_IndexSearch.ClearDB()
        ' Load DB file
        statusmetodo = m_IndexSearch.LoadDBFromFile(backupfile)
        If CInt(statusmetodo.ToString) <> 0 Then
            ' This one load status ends the whole application through End. Every other nonzero
            ' status is only reported.
            If statusmetodo.ToString = 1284 Then
                End
            End If
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao carregar banco de dados nitgen: " & statusmetodo
            Return False
        Else
            listSearchDB.Items.Clear()
        End If
        backupfile = IO.Path.ChangeExtension(backupfile, "FID")

        ' Seteia leitura de arquivo
        Dim fs As IO.FileStream
        ' FileMode.Open needs the .FID file to exist beside the .ISDB file that was just loaded.
        fs = New IO.FileStream(backupfile, IO.FileMode.Open)
        Dim sw As IO.StreamReader
        sw = New IO.StreamReader(fs)

        While sw.Peek >= 0


            Try
                Dim linhaarquivo As String()
                ' Each line must have three tab-separated fields. A shorter line throws, and the
                ' Catch skips only that line, so the lines after it are still loaded.
                linhaarquivo = sw.ReadLine.Split(vbTab)
                Dim newItem As New ListViewItem
                newItem.Text = linhaarquivo(0)
                newItem.SubItems.Add(linhaarquivo(1))
                newItem.SubItems.Add(linhaarquivo(2))
                listSearchDB.Items.Add(newItem)
            Catch
                Continue While
            End Try

        End While
        sw.Close()
        fs.Close()
        ' The list is hidden again but keeps its rows, which a later local save writes back out.
        listSearchDB.Visible = False

        Return True

    End Function
#End Region


    Private Sub cmdabrircargahoraria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdabrircargahoraria.Click
        ' Comparing with "00" converts it to a number, so any code whose integer value is zero,
        ' such as "0" or "000", counts as no schedule selected.
        If lblcodigocarga.Text = "" OrElse Int(lblcodigocarga.Text) = "00" Then
            FrmTelaPrincipal.StatusServidor.Text = "Escala Não Selecionada! Selecione uma Escala cadastrada!"
            cmdselecionacargahoraria.Focus()
            Exit Sub
        End If
        FrmTelaPrincipal.JanelaControleCargaHoraria(lblcodigocarga.Text, 0, "")
    End Sub

    Private Sub cmdselecionacargahoraria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdselecionacargahoraria.Click
        ' The employee code is left in a shared field for the search control. tipobusca 6 tells
        ' CarbonFind1_TextChanged that the result is a schedule code.
        FuncoesGerais.codfuncionariotmp = lblcodigo.Text
        tipobusca = 6
        CarbonFind1.IniciaCarbonFind(6, True, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, 2)
        CarbonFind1.Visible = True
        CarbonFind1.Buscar()
        framedadosfuncionarios.Visible = False
        framecargahoraria.Visible = False
        FuncoesPrincipais.DesTravarTxts(Me)
    End Sub

    Private Sub CmdVolta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdVolta.Click
        framecargahoraria.Visible = False
        framecomandos.Visible = True

        frameendereco.Visible = True
    End Sub

    Private Sub tabindicadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabindicadores.Click

    End Sub

    Private Sub txtcodempresa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodempresa.TextChanged
        Dim empresadados As New List(Of String)
        ' A result with more than four items counts as a company that was found; anything shorter
        ' resets the name to the prompt text. Option "80" switches the displayed name to a
        ' different field of the same result.
        empresadados = classebuscaempresas.Retornadadosempresas(Me.txtcodempresa.Text, tipobasedados, ConexaoClienteCrypt)
        If empresadados.Count > 4 Then
            txtnomeempresa.Text = empresadados.Item(1)
            If Configuracoes.Retorna_opcao_padrao("80", App_Path()) Then
                txtnomeempresa.Text = empresadados.Item(5)
            End If

            txtnomeempresa.BackColor = Color.Aqua
        Else
            txtnomeempresa.Text = "SELECIONE A EMPRESA"
            txtnomeempresa.BackColor = Color.White

        End If
    End Sub

    Private Sub tabdados_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabdados.SelectedIndexChanged
        Select Case tabdados.SelectedIndex
            Case 2
                ' Fills the sector combo only the first time tab 2 is opened.
                If combosetor.Items.Count = 0 Then Call Preenchecombosubcadastros(5, combosetor, False, False)
        End Select
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frameinterva.Visible = False
    End Sub

    Private Sub cmdselecionaintervalo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdselecionaintervalo.Click
        'verifica se este registro é novo
        Dim verificanumero As Boolean = Microsoft.VisualBasic.IsNumeric(Me.lblcodigo.Text)
        ' A code label that is not numeric means the employee has not been saved yet. Saving first
        ' gives the record a code before intervals are linked to it.
        If Not verificanumero Then
            SalvarRegistroFuncionario()
        End If

        Preenchelistapreassinalados(listviewintervalos)

        FramePreassinalado.Visible = False
        frameinterva.Visible = True
    End Sub

    Private Sub Cmdnaoutilizapreassinalado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmdnaoutilizapreassinalado.Click
        lblcodigoassinalados.Text = ""
        modificaregistrofuncionarios(False)
        SalvarRegistroFuncionario()
        FramePreassinalado.Visible = False
    End Sub

    Private Sub listviewintervalos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listviewintervalos.SelectedIndexChanged

    End Sub

    Private Sub listviewintervalos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listviewintervalos.DoubleClick
        ' Copies the double-clicked interval into the pre-assigned labels and saves the record
        ' right away. It reads sub-items 1 to 3, so each row needs four columns.
        If listviewintervalos.SelectedItems.Count = 0 Then Exit Sub

        Dim selecionado As New ListViewItem
        selecionado = listviewintervalos.SelectedItems(0)

        lblcodigoassinalados.Text = selecionado.Text
        lbldescricao.Text = selecionado.SubItems(1).Text
        Lblhorariopre0.Text = selecionado.SubItems(2).Text
        Lblhorariopre1.Text = selecionado.SubItems(3).Text
        modificaregistrofuncionarios(False)
        SalvarRegistroFuncionario()
        frameinterva.Visible = False
        FramePreassinalado.Visible = True
    End Sub

    Private Sub MelnoRo1_Load(sender As Object, e As EventArgs) Handles MelnoRo1.Load

    End Sub

    Private Sub MelnoRo1_TextChanged(sender As Object, e As EventArgs) Handles MelnoRo1.TextChanged
        ' The photo control reports its result through its Text: "OK" takes the picture, "CANCELA"
        ' cancels the capture, and any text starting with "ERRO" is shown on the status bar.
        If MelnoRo1.Text = "OK" Then
            Me.picfoto.Image = MelnoRo1.Picture.Image
            MelnoRo1.Visible = False
            framedadosfuncionarios.Visible = True
        End If
        If MelnoRo1.Text = "CANCELA" Then
            MelnoRo1.Visible = False
            framedadosfuncionarios.Visible = True
            MelnoRo1.CancelaCaptura()
        End If
        If Mid(MelnoRo1.Text, 1, 4) = "ERRO" Then
            FrmTelaPrincipal.StatusServidor.Text = MelnoRo1.Text
            MelnoRo1.Visible = False
            framedadosfuncionarios.Visible = True
        End If
        ' Clearing the Text lets the same signal raise TextChanged again next time. The empty
        ' value fires this handler once more but matches no case.
        MelnoRo1.Text = ""
    End Sub

    Private Sub cmdbuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdbuscar.Click
        ' tipobusca 8 makes the search result go into txtcodempresa. Its TextChanged then looks up
        ' and shows the company name.
        tipobusca = 8
        CarbonFind1.IniciaCarbonFind(8, True, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, 2)
        framedadosfuncionarios.Visible = False
        CarbonFind1.Visible = True
    End Sub

    Private Sub txtcep_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcep.TextChanged
        ' Looks up the address only while the fields are editable and option "186" is on. An
        ' 8-digit CEP typed digit by digit triggers the lookup at the 7th and again at the 8th
        ' digit.
        If (txtcep.Text.Length >= 7) And (txtcep.Enabled) And (Not txtmunicipio.ReadOnly) Then
            If FuncoesGerais.Configuracoes.Retorna_opcao_padrao("186", FuncoesGerais.App_Path()) Then
                preencheenderecocomcep(txtcep.Text, Me.txtlogradouro, Me.txtbairro, Me.txtmunicipio, comboestado)
            End If
        End If

    End Sub

    Private Sub cmdgeracargaindividual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdgeracargaindividual.Click
        ' Creates a new schedule named after the employee and links it to this record. The new
        ' code is the highest stored code plus 1, so a highest code of 41 gives 42, and any result
        ' below 1 stops here.
        Dim novacargahoraria As New zalratec.Dadoscargahorarias.cargahorariasObj
        Dim novarotina As New zalratec.Dadoscargahorarias
        novacargahoraria.nome = txtnome.Text.Trim
        novacargahoraria.datacadastro = Format(Now, "dd/MM/yyyy")
        novacargahoraria.ativo = True
        Dim novacodigo As Integer
        novacodigo = novarotina.RetornaMaiorcodigoCadastradocargahorarias(tipobasedados, ConexaoClienteCrypt)
        novacodigo = novacodigo + 1
        If novacodigo < 1 Then Exit Sub
        novacargahoraria.codigo = novacodigo

        ' The schedule is linked and the schedule window opened only when the save returns a
        ' numeric value.
        If IsNumeric(novarotina.Gravarcargahorarias(novacargahoraria, tipobasedados, ConexaoClienteCrypt)) Then
            lblcodigocarga.Text = CStr(novacodigo)
            lbldescricaocarga.Text = novacargahoraria.nome
            modificaregistrofuncionarios(False)
            SalvarRegistroFuncionario()
            FrmTelaPrincipal.JanelaControleCargaHoraria(CStr(novacodigo), 0, novacargahoraria.datacadastro)
        End If

    End Sub


    Private Sub CarbonFind1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CarbonFind1.TextChanged
        ' "CANCELA" restores the frames that were hidden when the search opened and ignores
        ' tipobusca. Any other text is treated as a found result.
        If CarbonFind1.Text = "CANCELA" Then

            framedadosfuncionarios.Visible = True
            CarbonFind1.Visible = False

            framedadosfuncionarios.Visible = True
            framecargahoraria.Visible = True
            cmdabrircargahoraria.Focus()
            Exit Sub
        End If


        Select Case tipobusca
            Case 6
                ' The chosen schedule code is saved at once, and the schedule's name and color are
                ' refreshed from it.
                Me.lblcodigocarga.Text = CarbonFind1.codigolocalizado
                cmdabrircargahoraria.Enabled = True
                modificaregistrofuncionarios(False)
                SalvarRegistroFuncionario()
                VerificaNomeeCorEscala()

                framedadosfuncionarios.Visible = True
                framecargahoraria.Visible = True
            Case 8
                txtcodempresa.Text = CarbonFind1.codigolocalizado
                framedadosfuncionarios.Visible = True
        End Select

        CarbonFind1.Visible = False

    End Sub

    Private Sub picexcluiimpressao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picexcluiimpressao.Click
        If MsgBox("Deseja realmente EXCLUIR a impressão digital deste funcionário?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Clears the stored fingerprint text of this employee. The captured and not-captured icons
        ' change only when the update succeeds.
        If classebuscafuncionarios.AlteraimpressaoDigitalFuncionario(lblcodigo.Text, "", tipobasedados, ConexaoClienteCrypt) Then
            FrmTelaPrincipal.StatusServidor.Text = "Impressão Digital removida com sucesso!"
            piccapturada.Visible = False
            picnaocapturada.Visible = True
        End If
    End Sub

    Private Sub chkenviaconfirmacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkenviaconfirmacao.CheckedChanged
        'preencher automaticamente com endereço de email 
        If chkenviaconfirmacao.Checked = True And txtconfirmaemail.Text.Trim = "" Then
            txtconfirmaemail.Text = txtemail.Text
        End If
    End Sub

    Private Sub cmdpadraopontogps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdcartaoproximidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcartaoproximidade.Click
        Dim verificanumero As Boolean = Microsoft.VisualBasic.IsNumeric(Me.lblcodigo.Text)
        ' A new, unsaved employee is saved first, and the card read is abandoned when that save
        ' fails.
        If verificanumero = False Then If SalvarRegistroFuncionario() = False Then Exit Sub

        epErro.Clear()
        If Lblstatusfunc.Text = "Somente Leitura" Then
            modificaregistrofuncionarios(False)
        End If
        FrmTelaPrincipal.StatusServidor.Text = "Aproxime o Cartão ao Sensor..."
        cmdcartaoproximidade.BackColor = Color.LightGreen

        ' Starts the serial read on the BackgroundWorker. BackgroundWorker refuses a second
        ' RunWorkerAsync while a read is still running.
        proximidadesegundoplano.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It opens the port named by option "112" at 9600 baud, 8 data bits,
    ''' no parity and one stop bit, then reads three bytes. Each byte is appended to
    ''' retornoproximidade as two hex digits.
    ''' </summary>
    Private Sub proximidadesegundoplano_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles proximidadesegundoplano.DoWork
        Dim leu As Integer
        Dim retorno As String
        Dim portadoconector As String = FuncoesGerais.Configuracoes.Retorna_opcaotexto_padrao("112", FuncoesGerais.App_Path())
        Try

            Do
                Dim proximidade As SerialPort
                proximidade = SerialPort1
                If proximidade.IsOpen Then proximidade.Close()
                proximidade.PortName = portadoconector
                proximidade.BaudRate = "9600"
                proximidade.Parity = Ports.Parity.None
                proximidade.DataBits = "8"
                proximidade.StopBits = Ports.StopBits.One

                ' Opening or reading the port can throw, for example when the configured port is
                ' missing or busy. The Catch then reports the failure, naming the configured port.
                SerialPort1.Open()


                For leu = 0 To 2
                    retorno = Hex(CByte(proximidade.ReadByte)).PadLeft(2, "0"c)
                    retornoproximidade = retornoproximidade & retorno
                Next

                SerialPort1.DiscardInBuffer()
                proximidade.Close()
                proximidade = Nothing
                ' When the For loop finishes normally, it leaves leu at 3, so a complete
                ' three-byte read always leaves the Do loop here.
                If leu = 3 Then
                    ' Status text is set through Invoke because controls must be changed on the UI
                    ' thread, not on the worker thread.
                    Me.Invoke(New MethodInvoker(Sub() FrmTelaPrincipal.StatusServidor.Text = "Leitura por Proximidade Realizada com Sucesso! (" & retornoproximidade & ")"))
                    Exit Do
                End If

                Threading.Thread.Sleep(500)

            Loop
        Catch ex As Exception
            Me.Invoke(New MethodInvoker(Sub() FrmTelaPrincipal.StatusServidor.Text = "Não Foi Possível Abrir a Porta de Comunicação (Sensor Proximidade)! Porta Configurada: " & portadoconector))
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the read. It turns the hex text into a number, refuses a card
    ''' already linked to another employee, and then fills the barcode field or asks before
    ''' replacing it. retornoproximidade is emptied on every exit path, so the next read starts from
    ''' empty.
    ''' </summary>
    Private Sub proximidadesegundoplano_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles proximidadesegundoplano.RunWorkerCompleted
        ' An empty value means no byte was read, for example because the port could not be opened.
        If retornoproximidade <> "" Then
            cmdcartaoproximidade.BackColor = Color.White

            ' The three bytes were joined as hex text, and the "&H" prefix turns that text into a
            ' decimal number. For example, bytes 1A 2B 3C give "1A2B3C", which becomes 1715004.
            ' Each byte gives two hex digits, so a byte 05 adds "05".
            retornoproximidade = CInt("&H" & retornoproximidade)

            Dim Verificaproximidade As New List(Of String)
            Verificaproximidade = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, True, False)
            ' Searches every employee's data for the card number, using the same lookup that
            ' matches barcodes. Any match means the card is already in use.
            Verificaproximidade = Relatorios.Retornadadosfuncionarionalistaviacodigobarras(retornoproximidade, Verificaproximidade)
            If Verificaproximidade.Count > 0 Then
                retornoproximidade = ""
                MsgBox("Este Cartão pertence ao Funcionário Abaixo:" & vbCr &
                       "Código:" & Verificaproximidade.Item(0) & vbCr &
                       "Nome:" & Verificaproximidade.Item(3) & vbCr &
                       "Tente outro cartão ou altere do cadastro informado.", MsgBoxStyle.Information, nomeaplicativo)
                Exit Sub
            End If

            FrmTelaPrincipal.StatusServidor.Text = "Cartão de Proximidade Identificado com Sucesso!  Código: " & retornoproximidade
            ' A blank barcode field is filled without asking, and that path does not save.
            ' Replacing an existing code needs a Yes answer and saves at once.
            If txtbarras.Text = "" Then
                txtbarras.Text = retornoproximidade
            Else
                If MsgBox("Deseja alterar o Código de Barras Atual pelo Código lido do CARTÃO DE PROXIMIDADE ? " & vbCr &
                           "Código Encontrado: " & retornoproximidade, MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.No Then
                    retornoproximidade = ""
                    Exit Sub
                End If
                txtbarras.Text = retornoproximidade
                SalvarRegistroFuncionario()
            End If

        Else
            FrmTelaPrincipal.StatusServidor.Text = "Não Foi Possível Abrir a Porta de Comunicação! Porta Configurada: " & FuncoesGerais.Configuracoes.Retorna_opcaotexto_padrao("112", FuncoesGerais.App_Path())
        End If
        retornoproximidade = ""
    End Sub

    Private Sub framedadosfuncionarios_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles framedadosfuncionarios.Paint

    End Sub

    Private Sub Lblnacimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblnacimento.Click

    End Sub

    Private Sub Lblnacimento_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Lblnacimento.DoubleClick
        ' The double-click reveals the hidden fingerprint text box and hides the spouse frame.
        txtimpressaodigital.Visible = True
        Frameconjuge.Visible = False

    End Sub

    Private Sub picfoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfoto.Click

    End Sub

    Private Sub txtcodempresa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcodempresa.KeyPress
        ' Lets only digits and control keys such as Backspace reach the company code box. Every
        ' other key is dropped by setting Handled.
        If Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If

    End Sub


End Class
