' Shared state and helpers for a Windows Forms time-and-attendance client. Public fields hold the
' connection value, database kind, logged-in user, permission pairs and settings object, and most
' routines read them directly. Data-access classes return flat List(Of String) values with a fixed
' number of items per record (68 per employee, 75 per company, 6 per offline punch), so loops step
' by that size and read fields by offset. Offline routines copy users and employees into a local
' store keyed by the client CNPJ and later push saved punches back to the server. Outcomes are
' mostly reported on FrmTelaPrincipal.StatusServidor rather than thrown.
Imports System.Drawing
Imports System.Data
Imports System.IO
Imports System.Web
Imports System.Web.UI
Imports System.Text
Imports System.Net
Imports Carbon.FuncoesPrincipais
Imports Newtonsoft.Json
Imports System.Text.RegularExpressions
Imports Carbon.RecepcaoBiometrica
Imports CarbonOffline
Imports Microsoft.Win32
Imports DPUruNet
Imports zalratec
Imports NITGEN.SDK.NBioBSP
Imports ControliD
Imports System.Globalization

Module FuncoesGerais
    Public ModoOffline As Boolean
    Public saidasolicitada As Boolean
    Public ajustenoturnoiniciado As Boolean
    ''' <summary>
    ''' Connection value handed to every data-access call in this module; AtualizarUsuariosOffline
    ''' returns False while it is empty.
    ''' </summary>
    Public ConexaoClienteCrypt As String = ""
    Public nomeaplicativo As String = "Carbon System"
    ''' <summary>
    ''' Identifies the client to the offline store and to the server-side configuration copy; the
    ''' offline helpers pass it unchanged wherever a CNPJ is expected.
    ''' </summary>
    Public ConexaoClienteCNPJ As String = ""
    ''' <summary>
    ''' Database kind code forwarded with the connection value to every data-access call; this
    ''' module never interprets it.
    ''' </summary>
    Public tipobasedados As Integer = 2
    ''' <summary>
    ''' Shared settings object. Options are read by string codes such as "10", "56" and
    ''' "USUARIOGRAVA" against the file under App_Path, and the detected reader type is written
    ''' under "02".
    ''' </summary>
    Public Configuracoes As New Dadosconfiguracoes
    ''' <summary>
    ''' Flat list of pairs, a permission code followed by its flag, read two items at a time by
    ''' verificaseusuariotempermissao.
    ''' </summary>
    Public listapermissoesdousuario As New List(Of String)
    Public EmpresaUsuarioLogado As String = String.Empty
    Public NomeUsuarioLogado As String = String.Empty
    ''' <summary>
    ''' Stamped as funcionariologado on every hour-bank record saved by this module.
    ''' </summary>
    Public CodigoUsuarioLogado As String = String.Empty
    Public TipoLeitorBiometrico As Integer = 0
    Public tiposoftware As String = Tipo_Software.light
    ''' <summary>
    ''' When True, detectaleitornitgen does not open the device and takes the DLL copy and restart
    ''' path instead.
    ''' </summary>
    Public erroleitor As Boolean = False
    Public coletaauto As Boolean = False
    ''' <summary>
    ''' Horizontal rule plus newline appended between sections of the HTML reports.
    ''' </summary>
    Public linhahtml As String = "<hr>" & vbNewLine
    Public codfuncionariotmp As String = ""
    Public RazaoSocialCliente As String = ""
    Private classebuscafotos As New zalratec.DadosFotos
    Public cancelaemissaorelatorio As Boolean = False
    ''' <summary>
    ''' Used by Preenchelistaferiadosmes to decide whether a day is a holiday.
    ''' </summary>
    Public Relatorios As New zalratec.Relatorios
    Public temporeinicio As Integer = 0
    Public periodoteste As Boolean = False
    Public impressaomodosimples As Boolean = True
    ''' <summary>
    ''' Builds the connection string for the shared server from four appSettings keys: CONEXAO0
    ''' server, CONEXAO1 database, CONEXAO2 user, CONEXAO3 password. Server, user and password are
    ''' stored encrypted and decrypted with one fixed key, while the database name is used exactly
    ''' as stored. restaurarconfiguracoesservidor uses this string, not ConexaoClienteCrypt.
    ''' </summary>
    Public Function StrConexaoclientesuso() As String
        Dim leitorconfig As New System.Configuration.AppSettingsReader
        Dim servidor As String = leitorconfig.GetValue("CONEXAO0", GetType(String))
        servidor = zalratec.Criptografia.Crypto.Decrypt(servidor, "CHAVE_CRIPTOGRAFIA_CONEXAO")
        Dim banco As String = leitorconfig.GetValue("CONEXAO1", GetType(String))
        Dim usuario As String = leitorconfig.GetValue("CONEXAO2", GetType(String))
        usuario = zalratec.Criptografia.Crypto.Decrypt(usuario, "CHAVE_CRIPTOGRAFIA_CONEXAO")
        Dim senha As String = leitorconfig.GetValue("CONEXAO3", GetType(String))
        senha = zalratec.Criptografia.Crypto.Decrypt(senha, "CHAVE_CRIPTOGRAFIA_CONEXAO")
        Return "server=" & servidor & ";user id=" & usuario & ";password=" & senha & ";database=" & banco
    End Function
    ''' <summary>
    ''' Uses CaminhoPadrao from HKCU\Software\CarbonServices (where FrmConfiguracoes writes it) only
    ''' when UtilizaCaminho is "True" and the path is not empty. Otherwise, and on any exception, it uses the application base directory.
    ''' The result always ends in "\", so callers append file names directly, as in App_Path &amp;
    ''' "config.ini".
    ''' </summary>
    Public Function App_Path() As String
        Dim caminho As String
        Try
            Dim chave As RegistryKey = Registry.CurrentUser
            chave = chave.OpenSubKey("Software\CarbonServices")
            If IsNothing(chave) = False Then
                Dim utilizacaminho As Object = chave.GetValue("UtilizaCaminho")
                Dim caminhopadrao As Object = chave.GetValue("CaminhoPadrao")
                ' Both values come back as Object. The late-bound comparisons treat a missing
                ' value as an empty string, so a missing CaminhoPadrao falls back to the base
                ' directory. And evaluates both sides in every case.
                If utilizacaminho = "True" And caminhopadrao <> "" Then
                    caminho = caminhopadrao
                Else
                    caminho = AppDomain.CurrentDomain.BaseDirectory
                End If
            Else
                caminho = AppDomain.CurrentDomain.BaseDirectory
            End If
            ' Either separator counts as a terminator, so a stored path already ending in "/" gets
            ' no second separator.
            If Strings.Right(caminho, 1) = "\" Or Strings.Right(caminho, 1) = "/" Then
                Return caminho
            End If
            Return caminho & IO.Path.DirectorySeparatorChar
        Catch ex As Exception
            caminho = AppDomain.CurrentDomain.BaseDirectory
            If Strings.Right(caminho, 1) = "\" Or Strings.Right(caminho, 1) = "/" Then
                Return caminho
            End If
            Return caminho & IO.Path.DirectorySeparatorChar
        End Try
    End Function
    ''' <summary>
    ''' Returns the chosen folder, or "" when the dialog is cancelled, so callers must treat "" as
    ''' no choice rather than as a path.
    ''' </summary>
    Public Function Selecionapastapadraodadoslocais() As String
        Dim dialogopasta As New FolderBrowserDialog
        dialogopasta.Description = "Selecione uma pasta para dados locais"
        dialogopasta.RootFolder = Environment.SpecialFolder.MyComputer
        dialogopasta.ShowNewFolderButton = True
        If dialogopasta.ShowDialog() = DialogResult.OK Then
            Return dialogopasta.SelectedPath
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' File.Exists already answers False for malformed paths. The catch turns any other exception
    ''' into False as well, so callers cannot tell a missing file from an unreadable path.
    ''' </summary>
    Public Function ArquivoExiste(ByVal arq As String) As Boolean
        Try
            Return System.IO.File.Exists(arq)
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Pumps the Windows message queue so the status label and loading screen repaint inside long
    ''' loops. Queued clicks and other events can also run at that point, before the loop resumes.
    ''' </summary>
    Public Sub DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Prepares the offline copy for one client. Punctuation is stripped first, so
    ''' "12.345.678/0001-90" becomes "12345678000190", the key of the local base. Active users are
    ''' copied only when the local base is created. When option "56" is on, every employee is then
    ''' copied through CarregaDadosFuncionariosOffline. A blank CNPJ does nothing.
    ''' </summary>
    Sub CriarArquivoOfflineParaoCNPJ(ByVal CNPJ As String, ByVal carboncarregando As CarbonFind.CarbonCarregando, ByVal height As Integer, ByVal width As Integer)
        Dim retorno As Boolean
        CNPJ = CNPJ.Replace(".", "")
        CNPJ = CNPJ.Replace("/", "")
        CNPJ = CNPJ.Replace("\", "")
        CNPJ = CNPJ.Replace("-", "")
        CNPJ = CNPJ.Trim
        If CNPJ.Trim <> "" Then
            Dim dadoslocais As New DadosLocalDBLite
            retorno = dadoslocais.CriarBasedeDadosOffline(CNPJ, ConexaoClienteCrypt, False)
            If retorno = True Then
                Dim listausuarios As New List(Of String)
                Dim Dadosdeusuarios As New Dadosusuarios
                listausuarios = Dadosdeusuarios.Retornadadostodososusuariosativos(tipobasedados, ConexaoClienteCrypt)
                ' Lists of three items or fewer are treated throughout this module as holding no
                ' record, so such a list is not sent to the offline store.
                If listausuarios.Count > 3 Then
                    Classebuscaoffline.AtualizarListadeusuariosOffline(tipobasedados, ConexaoClienteCrypt, CNPJ, listausuarios)
                End If

                If Configuracoes.Retorna_opcao_padrao("56", FuncoesGerais.App_Path) = True Then
                    CarregaDadosFuncionariosOffline(CNPJ, carboncarregando, height, width)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the offline user list for the current client. Both the connection value and the
    ''' CNPJ must be set. Success is judged only by the offline call returning a numeric string.
    ''' Unlike CriarArquivoOfflineParaoCNPJ, this sends the user list even when it is short.
    ''' </summary>
    Function AtualizarUsuariosOffline() As Boolean
        Dim dados As New Dadosusuarios
        If ConexaoClienteCrypt <> "" And ConexaoClienteCNPJ <> "" Then
            Dim listausuarios As New List(Of String)
            listausuarios = dados.Retornadadostodososusuariosativos(tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(Classebuscaoffline.AtualizarListadeusuariosOffline(tipobasedados, ConexaoClienteCrypt, ConexaoClienteCNPJ, listausuarios)) = True Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Copies one employee from the server into the offline store. It is added when its code is not
    ''' there yet and updated in place otherwise. Returns True only when the offline call returns a
    ''' numeric string. A server list of three items or fewer returns False without touching the
    ''' local copy.
    ''' </summary>
    Function AtualizaInformacaoFuncionarionaBaseOffline(ByVal codigofuncionario As String) As Boolean
        Dim Dadosdefuncionario As New List(Of String)
        Dim dadosfun As New Dadosfuncionarios
        Dadosdefuncionario = dadosfun.Retornadadosfuncionarios(codigofuncionario, tipobasedados, ConexaoClienteCrypt, False, True)
        If Dadosdefuncionario.Count > 3 Then
            If Classebuscaoffline.Verificasecodigofuncionarioexiste(ConexaoClienteCNPJ, codigofuncionario) = False Then
                Return IsNumeric(Classebuscaoffline.AdicionarFuncionarioOffline(ConexaoClienteCNPJ, Dadosdefuncionario))
            Else
                Return IsNumeric(Classebuscaoffline.AtualizarFuncionarioOffline(ConexaoClienteCNPJ, Dadosdefuncionario, codigofuncionario))
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Copies every employee into the offline store, 68 items per employee, with item 3 the name
    ''' shown on the loading screen. With 136 items the outer loop runs at 0 and 68, and each pass
    ''' copies items cont to cont+67. Insert results are not checked. If the length is not a
    ''' multiple of 68, the last slice fails; the handler returns False after the earlier employees
    ''' were already added. A list of three items or fewer returns True with nothing copied.
    ''' </summary>
    Function CarregaDadosFuncionariosOffline(ByVal CNPJ As String, ByVal CarbonCarregando As CarbonFind.CarbonCarregando, ByVal Height As Integer, ByVal Width As Integer) As Boolean
        Dim dadosfun As New Dadosfuncionarios
        Dim listadedadosoffline As New List(Of String)
        Try
            listadedadosoffline = dadosfun.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)
            If listadedadosoffline.Count > 3 Then
                CarbonCarregando.Text = "Criando dados offline!"
                Dim cont As Integer = 0
                Dim qtd As Integer = listadedadosoffline.Count - 1
                For cont = 0 To qtd Step 68 'qtdregistros
                    Dim dadosindividuais As New List(Of String)
                    ' Recentres and restarts the loading screen for every employee, and DoEvents
                    ' lets it repaint before the slice is copied.
                    IniciaCarbonCarregando(CarbonCarregando, "Carregando dados de Funcionários..." & vbCr & listadedadosoffline(3 + cont), Height, Width)
                    FuncoesGerais.DoEvents()
                    Dim cont2 As Integer = 0
                    For cont2 = 0 To 67 + 0 Step 1  'qtdregistros
                        dadosindividuais.Add(listadedadosoffline(cont2 + cont)) 'qtdregistros
                    Next
                    cont2 = 0
                    Classebuscaoffline.AdicionarFuncionarioOffline(CNPJ, dadosindividuais)
                Next
                cont = 0

            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    Sub Selecionatudo(ByVal caixatexto As TextBox)
        caixatexto.SelectAll()
    End Sub
    ''' <summary>
    ''' Converts minutes to an "hh:mm" string with at least two hour digits: 125 gives "02:05" and
    ''' 605 gives "10:05". horasemminutos below goes the other way.
    ''' </summary>
    Function minutosemhoras(ByVal minutos As Integer) As String
        Dim horastotal As Integer
        Dim minutostotal As Integer
        horastotal = Int(minutos / 60)
        minutostotal = Int(minutos Mod 60)
        Return Format(horastotal, "#0#") & ":" & Format(minutostotal, "00")
    End Function
    ''' <summary>
    ''' Converts an "hh:mm[:ss]" time to its total of whole minutes: "02:30:00" gives "150".
    ''' </summary>
    Function horasemminutos(ByVal horas As String) As String
        Dim partes() As String = horas.Split(":"c)
        Return CStr(CInt(partes(0)) * 60 + CInt(partes(1)))
    End Function
    Sub SelecionatudoMask(ByVal caixatexto As MaskedTextBox)
        caixatexto.SelectAll()
    End Sub
    ''' <summary>
    ''' Looks up a permission in listapermissoesdousuario, which holds code/flag pairs. The first
    ''' pair whose code matches decides: "True", "1" and "-1" grant, anything else denies. An absent
    ''' code denies. For example, the pair "78","True" with numerofuncao 78 gives True. A Nothing
    ''' list is reported on the status label and denies.
    ''' </summary>
    Function verificaseusuariotempermissao(ByVal numerofuncao As Integer) As Boolean

        If IsNothing(listapermissoesdousuario) = True Then
            FrmTelaPrincipal.StatusServidor.Text = "Permissões do Usuário Não Carregadas"
            Return False
        End If
        For cont As Integer = 0 To listapermissoesdousuario.Count - 1 Step 2
            If listapermissoesdousuario.Item(cont) = CStr(numerofuncao) Then
                Dim str As String = listapermissoesdousuario.Item(cont + 1)
                ' "-1" is what CInt(True) gives in VB, so flags stored as text or as a VB numeric
                ' boolean are both accepted.
                If str = "True" Or str = "1" Or str = "-1" Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Shows one of four record-editing states on a label: 0 read-only, 1 new, 2 editing, 3
    ''' deleting.
    ''' </summary>
    Sub mudastatus(ByVal sender As Label, ByVal tipo As Integer) 'estado: #0-leitura #1-novo #2-edicao #3-exclusao
        ' Only the read-only state sets white text. Resetting the colour first keeps other states
        ' from showing white text on a light background. An unknown tipo only resets this colour.
        sender.ForeColor = Color.Black
        Select Case tipo
            Case 0 'Leitura
                sender.Text = "Somente Leitura"
                sender.BackColor = Color.Blue
                sender.ForeColor = Color.White
            Case 1 'Novo
                sender.Text = "Novo Registro"
                sender.BackColor = Color.GreenYellow
            Case 2 'Modificação
                sender.Text = "Modificando Registro"
                sender.BackColor = Color.YellowGreen
            Case 3 'exclusao
                sender.Text = "Excluíndo Registro"
                sender.BackColor = Color.PaleVioletRed
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Same four states as mudastatus, as text only. Any other tipo comes back as its number
    ''' converted to text, so 7 gives "7".
    ''' </summary>
    Function Mudastatustoolbox(ByVal tipo As Integer) As String 'estado: #0-leitura #1-novo #2-edicao #3-exclusao
        Select Case tipo
            Case 0 'Leitura
                Return "Somente Leitura"
            Case 1 'Novo
                Return "Novo Registro"
            Case 2 'Modificação
                Return "Modificando Registro"
            Case 3 'exclusao
                Return "Excluíndo Registro"
            Case Else
                Return tipo
        End Select
    End Function
    ''' <summary>
    ''' Same pair layout as verificaseusuariotempermissao, but over a list passed in, and only
    ''' "True" and "1" grant; "-1" denies here. The item is compared with the Integer option through
    ''' a late-bound numeric conversion, so "05" matches 5 and a non-numeric code item raises an
    ''' exception.
    ''' </summary>
    Function retornaacessovialistaacesso(ByVal listaacesso As List(Of String), ByVal opcao As Integer) As Boolean
        For cont As Integer = 0 To listaacesso.Count - 1 Step 2
            If listaacesso.Item(cont) = opcao Then
                Dim str As String = listaacesso.Item(cont + 1)
                If str = "True" Or str = "1" Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Reloads a combo with the subcadastro entries of the given type. codigonafrente and
    ''' exibecodigo are forwarded to the data layer, which shapes each entry's text. The combo is
    ''' cleared first, and the count is reported even when it is zero.
    ''' </summary>
    Sub Preenchecombosubcadastros(ByVal Tipo As Integer, ByVal combo As ComboBox, ByVal codigonafrente As Boolean, ByVal exibecodigo As Boolean)
        Dim dadossub As New Dadossubcadastros
        Dim listasubcadastro As New List(Of String)
        listasubcadastro = dadossub.Retornalistasubcadastros(Tipo, tipobasedados, ConexaoClienteCrypt, codigonafrente, exibecodigo)
        combo.Items.Clear()
        For i = 0 To listasubcadastro.Count - 1
            combo.Items.Add(listasubcadastro(i))
        Next
        FrmTelaPrincipal.StatusServidor.Text = "Subcadastro(s) Carregado(s) com Sucesso - Total de Registros: " & listasubcadastro.Count
    End Sub

    ''' <summary>
    ''' Shows a stored photo of the given type (1 for 3x4, 2 for 2x3, per the trailing note) for a
    ''' code. The box is cleared first, so a previous record's photo never stays on screen. Fetch
    ''' and decode failures are swallowed by the inner handler, and the result depends only on
    ''' whether an image ended up in the box. When none did, the placeholder from
    ''' FrmTelaPrincipal.PicSemFoto is shown and False returned.
    ''' </summary>
    Function PreencheFotoJanela(ByVal codigolocalizado As String, ByVal picfoto As PictureBox, ByVal tipofoto As Integer, ByVal carregadoservidor As Boolean) As Boolean 'tipo=1 - a3x4  '2- a2x3
        Dim validar As Boolean
        Dim dadosfotos As New zalratec.DadosFotos
        Try
            Try
                picfoto.Image = Nothing
                Dim totalbyte() As Byte = Nothing
                totalbyte = dadosfotos.RetornaFotoServidorAsByte(codigolocalizado, tipofoto, tipobasedados, ConexaoClienteCrypt)
                If IsNothing(totalbyte) = False Then
                    If totalbyte.Length > 0 Then
                        ' Encoding to base64 and decoding again gives back the same bytes, which
                        ' convertbytetoimage then loads.
                        Dim img As Object = FuncoesGerais.convertbytetoimage(ConvertBase64ToByteArray(Convert.ToBase64String(totalbyte, 0, totalbyte.Length)))
                        picfoto.Image = img
                        picfoto.Visible = True
                    End If
                End If

            Catch ex As Exception
                Dim erromsg As String = Err.Description
            End Try
            validar = False
            If IsNothing(picfoto.Image) = False Then
                validar = True
            Else
                picfoto.Image = Carbon.FrmTelaPrincipal.PicSemFoto.Image
                validar = False
            End If
            Return validar
        Catch ex As Exception

            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar Foto!"
            picfoto.Image = Carbon.FrmTelaPrincipal.PicSemFoto.Image
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Decodes a base64 string and loads it as an image; the second argument turns on embedded
    ''' colour management. The MemoryStream is not disposed, and GDI+ needs it open for as long as
    ''' the returned image is used.
    ''' </summary>
    Function Base64ToImage(base64String As String) As Image
        Dim imageBytes As Byte() = Convert.FromBase64String(base64String)
        Dim ms As New MemoryStream(imageBytes, 0, _
          imageBytes.Length)
        ' Convert byte() to image 
        ms.Write(imageBytes, 0, imageBytes.Length)
        Return System.Drawing.Image.FromStream(ms, True)
    End Function
    ''' <summary>
    ''' Deletes the local photo file of the given type for a code, at the path from
    ''' Retornacaminhofotolocal. The placeholder is shown and painted before the delete, so the box
    ''' no longer displays that photo. A missing file is ignored silently, and a delete error is
    ''' reported together with the path.
    ''' </summary>
    Sub ApagaFotoLocalJanela(ByVal codigolocalizado As String, ByVal picfoto As PictureBox, ByVal tipofoto As Integer) 'tipo=1 - a3x4  '2- a2x3
        picfoto.Image = Nothing
        picfoto.Image = FrmTelaPrincipal.PicSemFoto.Image
        Call FuncoesGerais.DoEvents()
        Dim dadosfotos As New zalratec.DadosFotos
        Dim caminhorelativofoto As String = FuncoesGerais.Retornacaminhofotolocal(tipofoto, codigolocalizado)
        Try
            If caminhorelativofoto <> "" And System.IO.File.Exists(caminhorelativofoto) = True Then
                Kill(caminhorelativofoto)
                picfoto.Image = FrmTelaPrincipal.PicSemFoto.Image
            End If
        Catch ex As Exception
            Dim descricaoerro As String = Err.Description
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Excluir Foto Local! Caminho: " & caminhorelativofoto & "  " & descricaoerro
        End Try
    End Sub
    ''' <summary>
    ''' Strips punctuation from a CNPJ, copies the digits to the clipboard, reports them and returns
    ''' them. A result longer than 14 characters loses only its first character: "012345678000190"
    ''' (15 digits) becomes "12345678000190".
    ''' </summary>
    Function copiacnpjparaareadetransferecia(ByVal cnpj As String) As String
        cnpj = cnpj.Replace(".", "")
        cnpj = cnpj.Replace("/", "")
        cnpj = cnpj.Replace("\", "")
        cnpj = cnpj.Replace("-", "")
        cnpj = cnpj.Replace(",", "")
        If cnpj.Length > 14 Then
            cnpj = Mid(cnpj, 2, cnpj.Length - 1)
        End If
        Clipboard.SetDataObject(cnpj)
        FrmTelaPrincipal.StatusServidor.Text = "Número de CNPJ Copiado para área de tranferência( " & cnpj & " )"
        Return cnpj
    End Function
    ''' <summary>
    ''' Encodes three shift checkboxes as one number with weights 3, 7 and 11. Every combination
    ''' gives a different sum: none 0, singles 3, 7 and 11, pairs 10, 14 and 18, all three 21. The
    ''' value can therefore be decoded back to the boxes.
    ''' </summary>
    Function retornavaloracessoturnos(ByVal check0 As CheckBox, ByVal check1 As CheckBox, ByVal check2 As CheckBox) As Integer
        Dim val As Integer = 0
        If check0.Checked = True Then
            val = val + 3
        End If
        If check1.Checked = True Then
            val = val + 7
        End If
        If check2.Checked = True Then
            val = val + 11
        End If
        Return val
    End Function
    ''' <summary>
    ''' These fixed fillers add entries without clearing the combo first, so a second call on the
    ''' same combo duplicates every entry. Each filler then sets a default text.
    ''' </summary>
    Sub preenchecomboippt(ByVal comboBox As ComboBox)
        comboBox.Items.Add("Terceiros")
        comboBox.Items.Add("Produção Própria")
        comboBox.Text = "Terceiros"
    End Sub
    Sub preenchecomboiat(ByVal comboBox As ComboBox)
        comboBox.Items.Add("Truncamento")
        comboBox.Items.Add("Arredondamento")
        comboBox.Text = "Truncamento"
    End Sub

    ''' <summary>
    ''' ICMS situation codes, both CST and Simples Nacional CSOSN, as "code - description". The
    ''' default shown is always the "101" entry.
    ''' </summary>
    Sub preenchecombotributacao(ByVal combobox As ComboBox)
        With combobox
            .Items.Add("00 - Tributada integralmente")
            .Items.Add("10 - Tributada e com cobrança Do ICMS por substituição tributária")
            .Items.Add("20 - Com redução de base de cálculo")
            .Items.Add("30 - Isenta ou não tributada e com cobrança Do ICMS por substituição tributária")
            .Items.Add("40 - Isenta")
            .Items.Add("41 - Não tributada")
            .Items.Add("50 - Suspensão")
            .Items.Add("51 - Diferimento")
            .Items.Add("60 - ICMS cobrado anteriormente por substituição tributária")
            .Items.Add("70 - Com redução de base de cálculo e cobrança Do ICMS por substituição tributária")
            .Items.Add("90 - Outros")
            .Items.Add("P10 - ICMSPart com CST= 10")
            .Items.Add("P90 - ICMSPart com CST=90")
            .Items.Add("S41(-ICMSST. Quando o CRT=1, informar o Código de Situação da Operação - Simples Nacional (CSOSN)")
            .Items.Add("101 - Tributada pelo Simples Nacional com permissão de crédito")
            .Items.Add("102 - Tributada pelo Simples Nacional sem permissão de crédito")
            .Items.Add("103 - Isenção Do ICMS no Simples Nacional para faixa de receita bruta")
            .Items.Add("201 - Tributada pelo Simples Nacional com permissão de crédito e com cobrança Do ICMS por substituição tributária")
            .Items.Add("202 - Tributada pelo Simples Nacional sem permissão de crédito e com cobrança Do ICMS por substituição tributária")
            .Items.Add("203 - Isenção Do ICMS no Simples Nacional para faixa de receita bruta e com cobrança Do ICMS por substituição tributária")
            .Items.Add("300 - Imune")
            .Items.Add("400 - Não tributada pelo Simples Nacional")
            .Items.Add("500 - ICMS cobrado anteriormente por substituição tributária (substituído) ou por antecipação")
            .Items.Add("900 - Outros")
            Dim tributacaotmp As String = ""
            If tributacaotmp.Trim = "" Then
                tributacaotmp = "101 - Tributada pelo Simples Nacional com permissão de crédito"
            End If
            .Text = tributacaotmp
        End With


    End Sub
    ''' <summary>
    ''' Goods origin codes 0 to 8, defaulting to "0".
    ''' </summary>
    Sub preenchecomboorigem(ByVal comboBox As ComboBox)
        comboBox.Items.Add("0 - Nacional, exceto As indicadas nos códigos 3, 4, 5 e 8")
        comboBox.Items.Add("1 - Estrangeira - Importação direta, exceto a indicada no código 6")
        comboBox.Items.Add("2 - Estrangeira - Adquirida no mercado interno, exceto a indicada no código 7")
        comboBox.Items.Add("3 - Nacional, mercadoria ou bem com Conteúdo de Importação superior a 40% e inferior ou igual a 70%")
        comboBox.Items.Add("4 - Nacional, cuja produção tenha sido feita em conformidade com os processos produtivos básicos de que tratam As legislações citadas nos Ajustes")
        comboBox.Items.Add("5 - Nacional, mercadoria ou bem com Conteúdo de Importação inferior ou igual a 40%")
        comboBox.Items.Add("6 - Estrangeira - Importação direta, sem similar nacional, constante em lista da CAMEX e gás natural")
        comboBox.Items.Add("7 - Estrangeira - Adquirida no mercado interno, sem similar nacional, constante em lista da CAMEX e gás natural")
        comboBox.Items.Add("8 - Nacional, mercadoria ou bem com Conteúdo de Importação superior a 70%")
        comboBox.Text = "0 - Nacional, exceto As indicadas nos códigos 3, 4, 5 e 8"
    End Sub
    ''' <summary>
    ''' Unit abbreviations, defaulting to "UN".
    ''' </summary>
    Sub preenchecombounidade(ByVal comboBox As ComboBox)
        comboBox.Items.Add("UN")
        comboBox.Items.Add("LT")
        comboBox.Items.Add("CX")
        comboBox.Items.Add("PC")
        comboBox.Items.Add("KG")
        comboBox.Items.Add("ML")
        comboBox.Items.Add("BD")
        comboBox.Items.Add("MIL")
        comboBox.Items.Add("TB")
        comboBox.Items.Add("FR")
        comboBox.Text = "UN"
    End Sub
    ''' <summary>
    ''' IPI situation codes, 0 to 49 for entries and 50 to 99 for exits, defaulting to "99".
    ''' </summary>
    Sub preenchecombosituacaoIPI(ByVal comboBox As ComboBox)
        comboBox.Items.Add("0 - Entrada com Recuperação de Crédito")
        comboBox.Items.Add("1 - Entrada Tributável com Alíquota Zero")
        comboBox.Items.Add("2 - Entrada(Isenta)")
        comboBox.Items.Add("3 - Entrada(Não - Tributada)")
        comboBox.Items.Add("4 - Entrada(Imune)")
        comboBox.Items.Add("5 - Entrada com Suspensão")
        comboBox.Items.Add("49 - Outras(Entradas)")
        comboBox.Items.Add("50 - Saída(Tributada)")
        comboBox.Items.Add("51 - Saída Tributável com Alíquota Zero")
        comboBox.Items.Add("52 - Saída(Isenta)")
        comboBox.Items.Add("53 - Saída(Não - Tributada)")
        comboBox.Items.Add("54 - Saída(Imune)")
        comboBox.Items.Add("55 - Saída com Suspensão")
        comboBox.Items.Add("99 - Outras(Saídas)")
        comboBox.Text = "99 - Outras(Saídas)"
    End Sub
    ''' <summary>
    ''' Fills a ListView with one day's appointments, 13 items per record: 0 code, 1 hour, 3 shown
    ''' as its own column, 5 client, 7 validity, 8 value, 9 status, 12 employee code. The item text
    ''' is a sortable yyyyMMddHHmm key, so hour item "14" gives a key ending in "1400".
    ''' </summary>
    Sub DiaClicado(ByVal dataconsulta As Date, ByVal listahorarios As System.Windows.Forms.ListView)
        listahorarios.Items.Clear() 'LstAgendamentosdia 
        Dim dadosagenda As New Dadosagendamentos
        Dim listaagendamentos As New List(Of String)
        listaagendamentos = dadosagenda.Retornalistagendamentosnadatacompleta(Format(dataconsulta, "dd/MM/yyyy"), "", tipobasedados, ConexaoClienteCrypt)
        Dim cont As Integer = 0
        Dim qtd As Integer = listaagendamentos.Count - 1
        For cont = 0 To qtd Step 13
            Dim horateste As String = listaagendamentos.Item(cont + 1)
            Dim minutoteste As String = listaagendamentos.Item(cont + 2)
            Dim lstview As New ListViewItem
            Dim horaStr As String = horateste & ":00"
            ' dataconsulta is overwritten with each appointment's time. The status message after
            ' the loop therefore shows the last appointment's date and hour, not the bare day.
            dataconsulta = Format(dataconsulta, "dd/MM/yyyy") & " " & horaStr 'hora
            lstview.Text = Format(dataconsulta, "yyyyMMddHHmm")
            lstview.SubItems.Add(listaagendamentos.Item(cont))
            lstview.SubItems.Add(horaStr)
            lstview.SubItems.Add(listaagendamentos.Item(cont + 3))
            lstview.SubItems.Add(listaagendamentos.Item(cont + 5)) ' cliente
            lstview.SubItems.Add(listaagendamentos.Item(cont + 7)) 'validade
            lstview.SubItems.Add(listaagendamentos.Item(cont + 8)) 'valor
            ' Status "0" (scheduled), "1" (done) and "2" (cancelled) set both a column and the row
            ' colour. Any other status adds no column, so the employee code and the final empty
            ' column each shift one column left.
            Select Case listaagendamentos.Item(cont + 9).ToString
                Case "0"
                    lstview.SubItems.Add("Agendada")
                    lstview.BackColor = Color.LightYellow
                Case "1"
                    lstview.SubItems.Add("Realizada")
                    lstview.BackColor = Color.LightGreen
                Case "2"
                    lstview.SubItems.Add("Cancelada")
                    lstview.BackColor = Color.LightSalmon
            End Select
            lstview.SubItems.Add(listaagendamentos.Item(cont + 12)) 'codigofuncionario
            lstview.SubItems.Add("")
            listahorarios.Items.Add(lstview)
        Next
        If listahorarios.Items.Count > 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Agendamentos Carregados com sucesso para Data: " & dataconsulta
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Não há Agendamento para Data: " & dataconsulta
        End If

    End Sub
    ''' <summary>
    ''' Loads setores.dat into a List(Of String), one sector per line. The list is emptied first, so
    ''' a missing file leaves it empty with a status message. abrelistasetores reads the same file
    ''' into a ListView, and salvarlistasetores writes it.
    ''' </summary>
    Sub Carregalistasetores(ByVal listview As List(Of String))
        listview.Clear()
        Dim Arquivo As String = FuncoesGerais.App_Path & "setores.dat"
        If ArquivoExiste(Arquivo) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "Não há lista de setores permitidos!"
            Exit Sub
        End If
        Dim FIles As StreamReader
        Try
            FIles = New StreamReader(Arquivo)
            Dim Linha As String
            While FIles.Peek <> -1
                Linha = FIles.ReadLine
                listview.Add(Linha)
            End While
            FIles.Close()

        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Abrir Arquivo de Setores! Caminho: " & Arquivo
        End Try
    End Sub
    ''' <summary>
    ''' Pads text on the left to qtd characters by inserting caracter at the front, then cuts to
    ''' qtd. ("7", 3, "0") gives "007", and ("12345", 3) gives "123". With the default empty
    ''' caracter nothing is inserted, so the call only truncates.
    ''' </summary>
    Function Espacoadireita(ByVal texto As String, ByVal qtd As Integer, Optional ByVal caracter As String = "") As String
        Dim tamanhotexto As Integer = Len(texto)
        Dim qtdespacos As Integer = qtd - tamanhotexto
        Dim str As String = texto
        Dim cont As Integer = 0
        For cont = 1 To qtdespacos Step 1 'maximo de caracteres disponível
            str = str.Insert(0, caracter)
        Next
        Return Mid(str, 1, qtd)
    End Function
    ''' <summary>
    ''' Pads on the right: caracter is appended until the length reaches qtd, then the text is cut
    ''' to qtd, so ("ab", 5, " ") gives "ab   ". GerarRelatoriodeListaPadrao uses it to align
    ''' columns.
    ''' </summary>
    Function Espacoaesquerda(ByVal texto As String, ByVal qtd As Integer, Optional ByVal caracter As String = "") As String
        Dim tamanhotexto As Integer = Len(texto)
        Dim qtdespacos As Integer = qtd - tamanhotexto
        Dim str As String = texto
        Dim cont As Integer = 0
        For cont = 1 To qtdespacos Step 1 'maximo de caracteres disponível
            str = str.Insert(Len(str), caracter)
        Next
        Return Mid(str, 1, qtd)
    End Function
    ''' <summary>
    ''' Marks one day on the calendar control. The colour chooses the image index: red 1, yellow 2,
    ''' gray 3, white 4. Text "XXXX" also forces 4 and blanks the text. Text "0000" is checked last
    ''' and overrides any colour, giving red, index 1 and the label "FOL.". Otherwise the index
    ''' passed in is kept, 0 by default.
    ''' </summary>
    Public Sub selecionadiacalendario(ByVal sender As Pabo.Calendar.MonthCalendar, ByVal datalida As Date, ByVal cor As Color, Optional ByVal texto As String = "", Optional ByVal imageindex As Double = 0) 'codigo faz região data colorida/horario fechado        
        If cor = Color.Red Then
            imageindex = 1
        End If
        If cor = Color.White Or texto = "XXXX" Then
            imageindex = 4
            texto = ""
        End If
        If cor = Color.Yellow Then
            imageindex = 2
        End If
        If cor = Color.Gray Then
            imageindex = 3
        End If
        If texto = "0000" Then
            cor = Color.Red
            imageindex = 1
            texto = "FOL."
        End If
        ' The day is added only when its dd/MM/yyyy text parses as a date under the current
        ' culture.
        If IsDate(Format(datalida, "dd/MM/yyyy")) = True Then
            Dim item As New Pabo.Calendar.DateItem()
            item.Date = datalida
            item.BackColor1 = Color.White
            item.BackColor2 = Color.White
            item.BackColor1 = cor
            item.BackColor2 = cor
            ' A negative index from the caller leaves the item without an image.
            If imageindex >= 0 Then
                item.ImageListIndex = imageindex
            End If
            If texto.Trim <> "" Then
                item.Text = texto
            End If
            sender.AddDateInfo(item)
        End If
    End Sub
    ''' <summary>
    ''' Fills a combo with the companies, 75 items per record: 0 code, 1 name, 5 alias. An entry
    ''' reads "alias - code" when an alias exists and "name - code" otherwise. A list of three items
    ''' or fewer yields a single entry built from its item 1. The first entry is always selected.
    ''' </summary>
    Sub CarregaComboEmpresas(ByVal comboempresas As ComboBox)
        Dim listaempresas As New List(Of String)
        Dim dadosempresa As New Dadosempresas
        listaempresas = dadosempresa.Retornadadosempresas("", tipobasedados, ConexaoClienteCrypt)
        If listaempresas.Count < 4 Then
            comboempresas.Items.Add("DADOS DE EMPRESAS INDISPONÍVEIS - " & listaempresas(1))
        Else
            For cont = 0 To listaempresas.Count - 1 Step 75
                Dim aliasemp As String = listaempresas(cont + 5)
                Dim nomecombo As String = listaempresas(cont + 1) & " - " & listaempresas(cont)
                If aliasemp <> "" Then
                    nomecombo = listaempresas(cont + 5) & " - " & listaempresas(cont)
                End If
                comboempresas.Items.Add(nomecombo)
            Next
        End If
        comboempresas.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills the rate combo from subcadastro type 1 without clearing it. If the combo still has no
    ''' entries, "00" is added and selected so it never stays empty.
    ''' </summary>
    Sub carregacomboaliquotas(ByVal comboaliquota As ComboBox)
        Dim listaaliquotas As New List(Of String)
        Dim dadossub As New Dadossubcadastros
        listaaliquotas = dadossub.Retornalistasubcadastros(1, tipobasedados, ConexaoClienteCrypt, False, False)
        For i = 0 To listaaliquotas.Count - 1
            comboaliquota.Items.Add(listaaliquotas(i))
        Next
        If comboaliquota.Items.Count = 0 Then
            comboaliquota.Items.Add("00")
            comboaliquota.Text = "00"
        End If
    End Sub
 
    ''' <summary>
    ''' Clears the text of every TextBox and ComboBox under a control. It descends into any other
    ''' child that has controls of its own, such as a group box or panel.
    ''' </summary>
    Public Sub Limpar(ByVal controlP As System.Windows.Forms.Control)
        Dim ctrl As System.Windows.Forms.Control
        For Each ctrl In controlP.Controls

            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Text = _
                     String.Empty

            ElseIf ctrl.Controls.Count > 0 Then

                'Se for um container como um GroupBox ou um Panel,
                '  chame o método Limpar recursivamente.
                Limpar(ctrl)
            End If

            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Text = _
                      String.Empty
            ElseIf ctrl.Controls.Count > 0 Then
                Limpar(ctrl)
            End If

        Next ctrl
    End Sub
    ''' <summary>
    ''' Checks every CheckBox under the control, descending through containers; a CheckBox's own
    ''' child controls are not visited.
    ''' </summary>
    Public Sub Marcartodoscheckbox(ByVal controlP As System.Windows.Forms.Control)
        Dim ctrl As System.Windows.Forms.Control
        For Each ctrl In controlP.Controls
            If TypeOf ctrl Is CheckBox Then
                DirectCast(ctrl, CheckBox).Checked = True

            ElseIf ctrl.Controls.Count > 0 Then

                'Se for um container como um GroupBox ou um Panel,
                '  chame o método recursivamente.
                Marcartodoscheckbox(ctrl)
            End If
        Next ctrl
    End Sub
    ''' <summary>
    ''' Unchecks every CheckBox, with the same traversal as Marcartodoscheckbox.
    ''' </summary>
    Public Sub DESMarcartodoscheckbox(ByVal controlP As System.Windows.Forms.Control)
        Dim ctrl As System.Windows.Forms.Control
        For Each ctrl In controlP.Controls
            If TypeOf ctrl Is CheckBox Then
                DirectCast(ctrl, CheckBox).Checked = False

            ElseIf ctrl.Controls.Count > 0 Then

                'Se for um container como um GroupBox ou um Panel,
                '  chame o método recursivamente.
                DESMarcartodoscheckbox(ctrl)
            End If
        Next ctrl
    End Sub
    ''' <summary>
    ''' Reloads the pre-signed interval ListView from 4-item records. Item 0 becomes the row text
    ''' and items 1 to 3 its sub-items.
    ''' </summary>
    Public Sub Preenchelistapreassinalados(ByVal listviewintervalos As ListView)
        Dim listaintervalos As New List(Of String)
        Dim dados As New Dadospreassinalados
        listaintervalos = dados.Retornadadopreassinalados("", tipobasedados, ConexaoClienteCrypt)
        listviewintervalos.Items.Clear()
        For cont = 0 To listaintervalos.Count - 1 Step 4
            Dim lstview As New ListViewItem
            lstview.Text = listaintervalos(cont)
            lstview.SubItems.Add(listaintervalos(cont + 1))
            lstview.SubItems.Add(listaintervalos(cont + 2))
            lstview.SubItems.Add(listaintervalos(cont + 3))
            listviewintervalos.Items.Add(lstview)
        Next
    End Sub
    ''' <summary>
    ''' Scans 7-item records for the first whose item 1 equals CH and returns its item 2, or "" when
    ''' none matches.
    ''' </summary>
    Function Retornacorhorariosnalistahorario(ByVal CH As String, ByVal listahorariostmp As List(Of String)) As String
        For cont = 0 To listahorariostmp.Count - 1 Step 7
            If CH = listahorariostmp(cont + 1) Then
                Return listahorariostmp(cont + 2)
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Records are 35 items long and carry the generated monthly code in their last item, 34. An
    ''' empty list returns False before the loop.
    ''' </summary>
    Function Verificasecodigocargapormesexistenalista(ByVal codigogeradoescalapormes As String, ByVal listaescalapormes As List(Of String)) As Boolean
        If listaescalapormes.Count = 0 Then
            Return False
        End If
        For cont = 0 To listaescalapormes.Count - 1 Step 35
            If codigogeradoescalapormes = listaescalapormes.Item(cont + 34) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Marks a month's holidays on the calendar and returns them in a ListView used only as a
    ''' container: text yyyyMMdd, sub-item the date. The first day is built as "01/MM/yyyy", where
    ''' Format pads month "3" to "03". CDate then parses it under the current culture.
    ''' </summary>
    Function Preenchelistaferiadosmes(ByVal meslido As String, ByVal anolido As String, ByVal listaferiados As List(Of String), ByVal calendario As Pabo.Calendar.MonthCalendar) As ListView
        Dim validadtaferiado As Boolean
        Dim datainicial As String = "01/" & Format(Int(meslido), "0#") & "/" & anolido
        Dim listaconsulta As New ListView
        listaconsulta.Items.Clear()
        ' Offsets 0 to 31 cover 32 days, so the start of the following month is checked too. A
        ' 31-day month adds day 1 of the next month, and a 30-day month adds days 1 and 2.
        For cont = 0 To 31
            Dim dataconsulta As String = CDate(datainicial).AddDays(cont)
            validadtaferiado = Relatorios.Verificasedataeferiadonalista(CDate(dataconsulta), listaferiados)
            If validadtaferiado = True Then
                Dim lstview As New ListViewItem
                lstview.Text = Format(CDate(dataconsulta), "yyyyMMdd")
                lstview.SubItems.Add(dataconsulta)
                listaconsulta.Items.Add(lstview)
                FuncoesGerais.selecionadiacalendario(calendario, CDate(dataconsulta), Color.Yellow, "FER.", 0)
            End If
        Next
        Return listaconsulta
    End Function
    Private Function Retornacaminhofotolocal(ByVal tipopic As Integer, ByVal codigolocalizado As String) As String
        Dim letra As String
        Select Case tipopic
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
            Case Else
                letra = "X"
        End Select
        Return App_Path() & "Fotos\" & letra & tipopic & codigolocalizado & ".jpg"
    End Function

    ''' <summary>
    ''' Keeps one photo folder per client by swapping which folder is named "Fotos". First, any
    ''' folder named "Fotos" plus the current CNPJ digits is deleted with its contents, and Fotos is
    ''' renamed to that name. Then the folder for the new CNPJ is renamed back to "Fotos", or an
    ''' empty Fotos is created when none exists. For example, CNPJ "12.345.678/0001-90" parks the
    ''' folder as "Fotos12345678000190". Without an existing Fotos folder nothing happens.
    ''' </summary>
    Sub RenomearPastaFotos(ByVal cnpjatual As String, ByVal cnpjnovo As String)
        Dim cnpjrenomear As String
        Dim pastarelativa As String
        Dim possivelpastaexcluir As String
        cnpjrenomear = cnpjatual
        pastarelativa = FuncoesGerais.App_Path() & "Fotos\"
        cnpjrenomear = cnpjrenomear.Replace(".", "")
        cnpjrenomear = cnpjrenomear.Replace("\", "")
        cnpjrenomear = cnpjrenomear.Replace("/", "")
        cnpjrenomear = cnpjrenomear.Replace("-", "")
        cnpjrenomear = cnpjrenomear.Replace("_", "")
        possivelpastaexcluir = "Fotos" & cnpjrenomear
        If Directory.Exists(pastarelativa) = True Then
            If Directory.Exists(FuncoesGerais.App_Path() & possivelpastaexcluir & "\") = True Then
                Directory.Delete(FuncoesGerais.App_Path() & possivelpastaexcluir & "\", True)
            End If
            Try
                If cnpjrenomear.Trim <> "" Then
                    ' RenameDirectory takes a bare new name, not a path, so the folder stays under
                    ' App_Path. Rename errors here and below are ignored silently, but the delete
                    ' above is outside any handler.
                    My.Computer.FileSystem.RenameDirectory(pastarelativa, possivelpastaexcluir)
                End If
            Catch ex As Exception
            End Try

            cnpjrenomear = cnpjnovo
            cnpjrenomear = cnpjrenomear.Replace(".", "")
            cnpjrenomear = cnpjrenomear.Replace("\", "")
            cnpjrenomear = cnpjrenomear.Replace("/", "")
            cnpjrenomear = cnpjrenomear.Replace("-", "")
            cnpjrenomear = cnpjrenomear.Replace("_", "")
            possivelpastaexcluir = "Fotos" & cnpjrenomear
            Try
                If Directory.Exists(FuncoesGerais.App_Path() & possivelpastaexcluir & "\") = True Then

                    My.Computer.FileSystem.RenameDirectory(FuncoesGerais.App_Path() & possivelpastaexcluir & "\", "Fotos")
                Else
                    Directory.CreateDirectory(pastarelativa)
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Checks 6-item punch records for one with the same employee (item 3), date (item 1) and time
    ''' (item 2). The comparisons are exact text matches, so "8:00" does not match "08:00".
    ''' </summary>
    Function VerificasemacacaoFoiincluidanalistamarcoesgeral(ByVal datamarcada As String, ByVal horamarcada As String, ByVal codigofuncionario As String, ByVal listamarcacoes As List(Of String)) As Boolean
        For cont = 0 To listamarcacoes.Count - 1 Step 6
            If codigofuncionario = listamarcacoes.Item(cont + 3) Then
                If datamarcada = listamarcacoes.Item(cont + 1) Then
                    If horamarcada = listamarcacoes.Item(cont + 2) Then
                        Return True
                    End If
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Centres the loading screen within the given size, or keeps its position when either
    ''' dimension is 0. It then starts the screen with carregando.gif from App_Path and the given
    ''' text, shows it and lets it paint.
    ''' </summary>
    Sub IniciaCarbonCarregando(ByVal CarbonCarregando As CarbonFind.CarbonCarregando, ByVal textoinicial As String, ByVal Height As Integer, ByVal Width As Integer)
        If Height <> 0 And Width <> 0 Then
            CarbonCarregando.Top = (Height - CarbonCarregando.Height) / 2
            CarbonCarregando.Left = (Width - CarbonCarregando.Width) / 2
        End If
        CarbonCarregando.IniciaTelaCarregando(FuncoesGerais.App_Path() & "carregando.gif", textoinicial)
        CarbonCarregando.Visible = True
        FuncoesGerais.DoEvents()
    End Sub
    ''' <summary>
    ''' Fills address fields from a CEP through a public web service that answers in XML. After "-"
    ''' and "." are removed, the CEP must be numeric and at least 8 characters, or the result is
    ''' False. A response containing &lt;resultado&gt;0&lt;/resultado&gt; blanks all four fields and
    ''' returns False. If the request fails, it beeps and continues with an empty response: the text
    ''' fields end up blank, the street holds a single space, and the result is True.
    ''' </summary>
    Function preencheenderecocomcep(ByVal cep As String, ByVal logradouro As TextBox, ByVal bairro As TextBox, ByVal cidade As TextBox, ByVal estado As ComboBox) As Boolean
        Dim inicio As Integer
        Dim final As Integer
        Dim strResposta As String
        Dim parametroWS As String
        Dim cepstr As String = cep.Replace("-", "")
        cepstr = cepstr.Replace(".", "")
        If IsNumeric(cepstr) = False Or cepstr.Trim = "" Or cepstr.Trim.Length < 8 Then
            Return False
        End If
        parametroWS = "http://webservice.kinghost.net/web_cep.php?auth=YOUR_KINGHOST_AUTH_KEY&formato=xml&cep=" & cep
        Dim req As HttpWebRequest = WebRequest.Create(parametroWS)
        Dim strRetorno As String = ""
        Try
            Dim resp As HttpWebResponse = req.GetResponse
            ' The answer is decoded as ISO-8859-1 so accented names arrive intact.
            Dim sr As New StreamReader(resp.GetResponseStream(), System.Text.Encoding.GetEncoding("ISO-8859-1"))
            While sr.Peek > -1
                strRetorno = strRetorno + sr.ReadLine + vbCrLf
            End While
            resp.Close()

            strResposta = strRetorno

            inicio = InStr(strRetorno, "<resultado>0</resultado>")
            If inicio > 0 Then
                logradouro.Text = ""
                bairro.Text = ""
                cidade.Text = ""
                estado.Text = ""
                Return False
            End If
        Catch ex As Exception
            Beep()
        End Try
        Dim tipologr As String
        inicio = InStr(strRetorno, "<tipo_logradouro>")
        If inicio > 0 Then
            final = InStr(strRetorno, "</tipo_logradouro>")
        End If

        If final <> 0 And final > inicio Then
            ' InStr is 1-based and Substring 0-based. Content starts at inicio - 1 + 17 (the
            ' length of "<tipo_logradouro>"), that is inicio + 16, and ends just before final - 1.
            ' The other tags follow the same rule with their own lengths: 12 for logradouro, 8 for
            ' bairro and cidade, 4 for uf.
            tipologr = strRetorno.Substring(inicio + 16, final - inicio - 17)
        Else
            tipologr = ""
        End If
        inicio = InStr(strRetorno, "<logradouro>")
        If inicio > 0 Then
            final = InStr(strRetorno, "</logradouro>")
        End If
        If inicio > 0 And final > inicio Then
            strResposta = strRetorno.Substring(inicio + 11, final - inicio - 12)
        Else
            strResposta = ""
        End If
        logradouro.Text = tipologr & " " & strResposta
        inicio = InStr(strRetorno, "<bairro>")
        If inicio > 0 Then
            final = InStr(strRetorno, "</bairro>")
        End If
        If inicio > 0 And final > inicio Then
            strResposta = strRetorno.Substring(inicio + 7, final - inicio - 8)
        Else
            strResposta = ""
        End If
        bairro.Text = strResposta
        inicio = InStr(strRetorno, "<cidade>")
        If inicio > 0 Then
            final = InStr(strRetorno, "</cidade>")
        End If
        If inicio > 0 And final > inicio Then
            strResposta = strRetorno.Substring(inicio + 7, final - inicio - 8)
        Else
            strResposta = ""
        End If
        cidade.Text = strResposta
        inicio = InStr(strRetorno, "<uf>")
        If inicio > 0 Then
            final = InStr(strRetorno, "</uf>")
        End If
        If inicio > 0 And final > inicio Then
            ' In "<uf>SP</uf>", inicio is 1 and final is 7, so Substring(4, 2) gives "SP".
            strResposta = strRetorno.Substring(inicio + 3, final - inicio - 4)
        Else
            strResposta = ""
        End If
        ' The two-letter code passes through Utilitarios.retornaestadopelasigla before it becomes
        ' the combo text.
        estado.Text = Utilitarios.retornaestadopelasigla(strResposta)
        Return True
    End Function
    ''' <summary>
    ''' Converts an 8-bit grayscale buffer, stored row by row, into a bitmap by copying each byte
    ''' into red, green and blue. Pixel (x, y) reads byte x + width * y, so with width 4 pixel (1,
    ''' 2) reads byte 9. The buffer must hold at least width * height bytes.
    ''' </summary>
    Function ImageBufferToBitmap(ByVal imageBuf() As Byte, ByVal width As UInt32, ByVal height As UInt32) As Bitmap
        Dim bmp As New Bitmap(CInt(width), CInt(height))

        For x As Integer = 0 To bmp.Width - 1
            For y As Integer = 0 To bmp.Height - 1
                Dim pxColor As New Color

                pxColor = Color.FromArgb(CInt(imageBuf(x + bmp.Width * y)), CInt(imageBuf(x + bmp.Width * y)), CInt(imageBuf(x + bmp.Width * y)))

                bmp.SetPixel(x, y, pxColor)
            Next
        Next

        Return bmp
    End Function
    ''' <summary>
    ''' Renders a ListView as an HTML report: optional company header, title, optional period,
    ''' header row, one line per item, optional closing message, and a footer with the FrmSobre
    ''' version and the issue time. Courier New and &amp;nbsp; padding keep the columns aligned. The
    ''' file is written and opened only when emitenatela is True, and the HTML is returned either
    ''' way.
    ''' </summary>
    Function GerarRelatoriodeListaPadrao(ByVal codigoempresa As String, ByVal datainicio As Date, ByVal datafim As Date, ByVal titulorelatorio As String, ByVal listafuncionariosgeral As ListView, ByVal incluiperiodo As Boolean, ByVal mensagemfinal As String, ByVal emitenatela As Boolean) As String
        ' Option "10" decides whether the company logo is embedded in the header.
        Dim exibelogoempresa As Boolean = FuncoesGerais.Configuracoes.Retorna_opcao_padrao("10", FuncoesGerais.App_Path)
        Dim TextoHTML As String = "<!DOCTYPE html><html><body><br>"
        Dim caminhoarquivo As String

        Dim dadosempresas As New Dadosempresas
        ' Mid of a month number's text is the number itself. So title "Lista Geral" with start day
        ' 1, month 3 and end day 31, month 3 gives "ListaGeral13", the year, "_313", the year. Day
        ' 1 of month 12 and day 11 of month 2 both give "112", so two periods can produce the same
        ' file name.
        caminhoarquivo = FuncoesGerais.App_Path & titulorelatorio.Replace(" ", "").Replace("/", "").Replace("\", "") & datainicio.Day & Mid(datainicio.Month.ToString, 1, 3) & datainicio.Year & "_" & datafim.Day & Mid(datafim.Month.ToString, 1, 3) & datafim.Year & ".html"


        Dim texto As String = ""

        ' The company block is added only for a code other than "" and "0", and only when the
        ' company lookup returns more than three items.
        If codigoempresa <> "" And codigoempresa <> "0" Then
            If codigoempresa = "" Then
                codigoempresa = "1"
            End If
            Dim listaempresas As New List(Of String)
            listaempresas = dadosempresas.Retornadadosempresas(codigoempresa, tipobasedados, ConexaoClienteCrypt)
            If listaempresas.Count > 3 Then
                Dim cabecalho As String = Utilitarios.Retornacabecalhoempresanalistaempresas(codigoempresa, listaempresas, True)
                If exibelogoempresa = True Then
                    cabecalho = FuncoesGerais.CriaElementoDadosEmpresaHTML(cabecalho, codigoempresa)
                End If
                texto = texto & cabecalho

                texto = texto & linhahtml
            End If
        End If
        texto = texto & "<center><b><font size=""5"" color=""blue"">" & titulorelatorio & "</font></b><br></center>"

        texto = texto & linhahtml
        If incluiperiodo = True Then
            texto = texto & "<font face=""Courier New""><font size=""2"" color=""blue"">Data Início: " & datainicio.Date & " Data Fim: " & datafim.Date & "</font><br>"
            texto = texto & linhahtml
        End If

        texto = texto & "<font face=""Courier New""><font size=""2"" color=""green"">"
        Dim cabec As String = ""
        Dim colunas As Integer = listafuncionariosgeral.Columns.Count
        For i = 0 To colunas - 1
            ' Columns 10 pixels wide or narrower count as hidden and are left out of both the
            ' header and the rows.
            Dim larguracabec As Integer = listafuncionariosgeral.Columns(i).Width
            If larguracabec > 10 Then
                ' Spaces become &nbsp; so the padding survives HTML whitespace collapsing inside
                ' the Courier New block.
                cabec = cabec & Espacoaesquerda(listafuncionariosgeral.Columns(i).Text, larguracabec / 7, " ").Replace(" ", "&nbsp;") & " "
            End If
        Next
        texto = texto & cabec & "</font><br>"
        texto = texto & linhahtml
        Dim textotmp As String = "<font face=""Courier New""><font size=""1"" color=""black"">"
        For i = 0 To listafuncionariosgeral.Items.Count - 1
            Dim linhaimp As String = ""
            For j = 0 To colunas - 1
                Dim larguracabec As Integer = listafuncionariosgeral.Columns(j).Width
                If larguracabec > 10 Then
                    ' Header cells get width / 7 characters and row cells width / 5. The Double
                    ' result is rounded into the Integer parameter, so a 100-pixel column gives 14
                    ' header characters and 20 row characters.
                    linhaimp = linhaimp & Espacoaesquerda(listafuncionariosgeral.Items(i).SubItems(j).Text, larguracabec / 5, " ").Replace(" ", "&nbsp;")
                End If
            Next
            textotmp = textotmp & linhaimp & "<br>"
        Next
        texto = texto & textotmp & "</font>"
        texto = texto & linhahtml
        If mensagemfinal <> "" Then
            texto = texto & "<br>"
            texto = texto & mensagemfinal & "<br>"
            texto = texto & linhahtml

        End If

        TextoHTML = TextoHTML & texto
        TextoHTML = TextoHTML & "<font face=""Courier New""><font size=""2"" color=""blue""> " & "Aplicativo: Carbon Services - " & nomeaplicativo & "v." & FrmSobre.lblversao.Text & " Emissão: " & Now() & "</font><br>"
        ' Process.Start on an .html path opens it with whatever program the system associates with
        ' that extension.
        If emitenatela = True Then
            File.WriteAllText(caminhoarquivo, TextoHTML)
            System.Diagnostics.Process.Start(caminhoarquivo)
            FrmTelaPrincipal.StatusServidor.Text = "Relatório(s) Emitido(s) com Sucesso!"
        End If

        Return TextoHTML

    End Function
    ''' <summary>
    ''' Builds the header block with the company logo: a div of class "c" holding a link, inside
    ''' which an img carries the logo as a base64 PNG data URI. The header text follows at 60% size.
    ''' The logo is photo type 3 stored under the company code, and when none is stored the src
    ''' attribute is empty.
    ''' </summary>
    Function CriaElementoDadosEmpresaHTML(ByVal cabecalhoempresa As String, ByVal codigoempresa As String) As String
        Dim tmpstr As String
        Using sw As New StringWriter()
            Using htmlTextWriter As HtmlTextWriter = New HtmlTextWriter(sw)
                htmlTextWriter.AddAttribute(HtmlTextWriterAttribute.Class, "c")
                htmlTextWriter.RenderBeginTag(HtmlTextWriterTag.Div)
                htmlTextWriter.RenderBeginTag(HtmlTextWriterTag.A)
                Dim datafoto As New zalratec.DadosFotos
                Dim MeuImage As New System.Web.UI.WebControls.Image
                Dim txtbase64 As String
                Dim imageByte As Byte() = Nothing
                imageByte = datafoto.RetornaFotoServidorAsByte(codigoempresa, 3, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                If IsNothing(imageByte) = False Then
                    If imageByte.Length > 0 Then
                        txtbase64 = Convert.ToBase64String(imageByte, 0, imageByte.Length)
                        MeuImage.ImageUrl = "data:image/png;base64," & txtbase64
                    End If
                End If

                htmlTextWriter.AddAttribute(HtmlTextWriterAttribute.Title, "LOGO")
                htmlTextWriter.AddAttribute(HtmlTextWriterAttribute.Src, MeuImage.ImageUrl)
                htmlTextWriter.AddAttribute(HtmlTextWriterAttribute.Align, "left")
                htmlTextWriter.AddAttribute(HtmlTextWriterAttribute.Width, "50")
                htmlTextWriter.AddAttribute(HtmlTextWriterAttribute.Height, "50")
                htmlTextWriter.AddAttribute("div style", "margin: 22px 20px 10px 24px;")
                htmlTextWriter.RenderBeginTag(HtmlTextWriterTag.Img)
                htmlTextWriter.Write("<p style = ""font-size:60%"">" & cabecalhoempresa & "</br>" & vbNewLine)
                htmlTextWriter.RenderEndTag()
                htmlTextWriter.RenderEndTag()
                htmlTextWriter.RenderEndTag()
            End Using
            tmpstr = sw.ToString()
        End Using
        Return tmpstr
    End Function
    ''' <summary>
    ''' Scans 68-item employee records (item 0 code) and returns item 3, the name. A miss returns a
    ''' message containing the code rather than "", so callers show that text in place of a name.
    ''' </summary>
    Function RetornaNomeFuncionarioNalistafuncionarios(ByVal codigofuncionario As String, ByVal listadadosfuncionarios As List(Of String)) As String
        For cont = 0 To listadadosfuncionarios.Count - 1 Step 68 'qtdregistros
            If listadadosfuncionarios(cont) = codigofuncionario Then
                Return listadadosfuncionarios(cont + 3)
            End If
        Next
        Return "REGISTRO DE FUNCIONÁRIO NÃO ENCONTRADO! Código:" & codigofuncionario
    End Function
    ''' <summary>
    ''' Same lookup over 9-item user records: item 0 code, item 1 name.
    ''' </summary>
    Function RetornaNomeusuarioNalistausuarios(ByVal codigousuario As String, ByVal listadadosusuarios As List(Of String)) As String
        For cont = 0 To listadadosusuarios.Count - 1 Step 9
            If listadadosusuarios(cont) = codigousuario Then
                Return listadadosusuarios(cont + 1)
            End If
        Next
        Return "REGISTRO DE USUÁRIO NÃO ENCONTRADO! Código:" & codigousuario
    End Function
    ''' <summary>
    ''' Same employee layout. Item 57 is the company code, the same offset RetornaCorpoComprovante
    ''' reads.
    ''' </summary>
    Function RetornaCodigoEmpresaFuncionarioNalistafuncionarios(ByVal codigofuncionario As String, ByVal listadadosfuncionarios As List(Of String)) As String
        For cont = 0 To listadadosfuncionarios.Count - 1 Step 68 'qtdregistros
            If listadadosfuncionarios(cont) = codigofuncionario Then
                Return listadadosfuncionarios(cont + 57)
            End If
        Next
        Return "REGISTRO DE FUNCIONÁRIO NÃO ENCONTRADO! Código:" & codigofuncionario
    End Function
    ''' <summary>
    ''' Rewrites setores.dat from the ListView item texts, one per line. The old file is deleted
    ''' before anything is written. An empty ListView therefore throws into the handler, reports an
    ''' error and leaves an empty file behind. The writer and then the stream are closed in every
    ''' case.
    ''' </summary>
    Sub salvarlistasetores(ByVal listview As ListView)
        Dim Arquivo As String = FuncoesGerais.App_Path & "setores.dat"
        If ArquivoExiste(Arquivo) = True Then
            Kill(Arquivo)
        End If
        Dim arqstream As New System.IO.FileStream(Arquivo, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite)
        Dim arqwrite As New System.IO.StreamWriter(arqstream)
        Try
            If listview.Items.Count <= 0 Then
                Throw New Exception
            End If
            Dim I As Integer
            For I = 0 To listview.Items.Count - 1 Step 1
                arqwrite.WriteLine(listview.Items(I).Text)
            Next
            FrmTelaPrincipal.StatusServidor.Text = "Lista de Setores Atualizada com Sucesso!"
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Atualizar Lista de Setores! Caminho: " & Arquivo
        Finally
            arqwrite.Close()
            arqstream.Close()
        End Try

    End Sub
    Sub abrelistasetores(ByVal listview As ListView)
        listview.Items.Clear()
        Dim Arquivo As String = FuncoesGerais.App_Path & "setores.dat"
        ' The chain evaluates as (file exists = False) = True, and the count is 0 right after the
        ' Clear above, so the test reduces to the file being missing.
        If ArquivoExiste(Arquivo) = False = True And listview.Items.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Não foi possível localizar Setores Permitidos!"
            Exit Sub
        End If
        Dim FIles As StreamReader
        Try
            FIles = New StreamReader(Arquivo)
            Dim Linha As String
            While FIles.Peek <> -1
                Dim lstview As New ListViewItem
                Linha = FIles.ReadLine
                lstview.Text = Linha
                listview.Items.Add(lstview)
            End While
            FIles.Close()

        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Abrir Arquivo de Setores! Caminho: " & Arquivo
        End Try
    End Sub
    ''' <summary>
    ''' Creates or updates one hour-bank event. A non-numeric codigobancohoras such as "" makes a
    ''' new record with the highest stored code plus one; a numeric one updates that record. Returns
    ''' the new code, the update result, or the data layer's error text, which is also shown on the
    ''' status label. Returns "Erro" when the next code would be below 1.
    ''' </summary>
    Function SalvarRegistroBancodeHoras(ByVal codigobancohoras As String, ByVal codigofuncionario As String, ByVal horas As String, ByVal descricao As String, ByVal saldopositivo As Boolean, ByVal dataevento As String) As String
        Dim bc As New Dadosbancodehoras.bancodehorasObj
        Dim horastr As String = horas
        ' Normalises the time to hh:mm:ss. "012:30" drops its leading zero to "12:30", and any
        ' result shorter than 8 characters gets ":00", so "08:15" becomes "08:15:00".
        If horastr.Length = 6 And Mid(horastr, 1, 1) = "0" Then
            horastr = Mid(horastr, 2)
        End If
        If horastr.Length < 8 Then
            horastr = horastr & ":00"
        End If
        bc.codfuncionario = codigofuncionario
        bc.datacadastro = Format(Now(), "dd/MM/yyyy")
        bc.descricao = descricao
        ' A positive balance is tipo 1 and any other is 0. The event covers one day, with start
        ' and end both set to dataevento.
        If saldopositivo = True Then
            bc.tipo = 1
        Else
            bc.tipo = 0
        End If
        bc.tempo = horastr
        bc.datainicio = dataevento
        bc.datafim = dataevento
        bc.funcionariologado = FuncoesGerais.CodigoUsuarioLogado
        Dim bcdados As New Dadosbancodehoras
        If IsNumeric(codigobancohoras) = False Then
            Dim codigo As Integer
            codigo = bcdados.RetornaMaiorcodigoCadastradobancodehoras(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            codigo = codigo + 1
            If codigo < 1 Then
                Return "Erro"
            End If
            bc.codigo = codigo
            Dim retornoid As String = New Dadosbancodehoras().Gravarbancodehoras(bc, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If IsNumeric(retornoid) = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Evento de Banco de Horas Cadastrado com Sucesso! "
                Return codigo
            Else
                FrmTelaPrincipal.StatusServidor.Text = retornoid
                Return retornoid
            End If

        Else
            bc.codigo = CInt(codigobancohoras)
            Dim reid As String
            reid = New Dadosbancodehoras().Atualizarbancodehoras(bc, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If IsNumeric(reid) = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Evento de Banco de Horas Alterado com Sucesso!"
                Return reid

            Else
                FrmTelaPrincipal.StatusServidor.Text = reid
                Return reid
            End If
        End If
        Return "Erro"
    End Function
    ''' <summary>
    ''' Keeps one "start of counting" event per employee: a zero-length positive event dated
    ''' novadata. If the data layer returns an existing start event, its item 0 is the id and that
    ''' record moves to the new date. Otherwise a new one is inserted with the highest code plus
    ''' one. Only a successful insert returns True; after an update the outcome goes to the status
    ''' label and the result is False.
    ''' </summary>
    Function IncluiEventoInicioContagem(ByVal codigofuncionario As String, ByVal novadata As Date) As Boolean
        'zalratec
        Dim dados As New Dadosbancodehoras
        Dim bh As New Dadosbancodehoras.bancodehorasObj
        bh.codfuncionario = codigofuncionario
        bh.datacadastro = Format(Now(), "dd/MM/yyyy")
        bh.descricao = "INICIO CONTAGEM BANCO DE HORAS"
        bh.tipo = 1
        bh.tempo = "00:00:00"
        bh.datainicio = Format(novadata, "dd/MM/yyyy")
        bh.datafim = bh.datainicio
        bh.funcionariologado = FuncoesGerais.CodigoUsuarioLogado
        Dim listadadoseventoinicio As New List(Of String)
        listadadoseventoinicio = dados.Retornadadoseventodatainicio(codigofuncionario, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        Dim idevento As String = ""
        If listadadoseventoinicio.Count = 0 Then
            idevento = "Novo"
        Else
            idevento = listadadoseventoinicio.Item(0)
        End If
        If IsNumeric(idevento) = False Then
            Dim codigo As Integer
            codigo = dados.RetornaMaiorcodigoCadastradobancodehoras(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            codigo = codigo + 1
            If codigo < 1 Then
                Return False
            End If
            bh.codigo = codigo
            Dim retornoid As String = New Dadosbancodehoras().Gravarbancodehoras(bh, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If IsNumeric(retornoid) = True Then
                Return True
            End If
        Else
            bh.codigo = CInt(idevento)
            Dim reid As String
            reid = New Dadosbancodehoras().Atualizarbancodehoras(bh, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
            If IsNumeric(reid) = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Data Inicial Alterada! Evento Inicial ALTERADO com sucesso!"
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Restores config.ini under App_Path from the server copy stored for ConexaoClienteCNPJ, using
    ''' the shared-server connection from StrConexaoclientesuso. It needs permission 78 and a Yes
    ''' from the user. With mensagem True, FrmConfiguracoes is closed and a message box names the
    ''' last user who saved, from option "USUARIOGRAVA"; otherwise only the status label changes.
    ''' Returns True only after a successful restore.
    ''' </summary>
    Function restaurarconfiguracoesservidor(ByVal mensagem As Boolean) As Boolean
        If verificaseusuariotempermissao(78) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Return False
        End If
        Dim configuracao As New Dadosconfiguracoes
        Dim caminho As String = FuncoesGerais.App_Path & "config.ini"
        If configuracao.Verificasearquivoconfiguracoesexiste(FuncoesGerais.ConexaoClienteCNPJ, FuncoesGerais.StrConexaoclientesuso) = True Then
            Dim respostamsg As MsgBoxResult = MsgBox("Existem Configurações gravadas no Servidor!" & vbCr & "Deseja Restaura-las do servidor?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, FuncoesGerais.nomeaplicativo)
            If respostamsg = MsgBoxResult.Yes Then
                If configuracao.Carregaarquivoconfiguracoesservidor(FuncoesGerais.ConexaoClienteCNPJ, caminho, FuncoesGerais.StrConexaoclientesuso) = True Then
                    If mensagem = True Then
                        FrmConfiguracoes.Close()
                        Dim gravadoresconfig As String = FuncoesGerais.Configuracoes.Retorna_opcaotexto_padrao("USUARIOGRAVA", FuncoesGerais.App_Path)
                        If gravadoresconfig <> "" Then
                            MsgBox("Configurações Restauradas do Servidor com Sucesso!" & vbCr & "Ultimo Usuário Gravação:" & vbCr & gravadoresconfig, MsgBoxStyle.Information, FuncoesGerais.nomeaplicativo)
                        Else
                            MsgBox("Configurações Restauradas do Servidor com Sucesso!", MsgBoxStyle.Information, FuncoesGerais.nomeaplicativo)
                        End If

                    Else
                        FrmTelaPrincipal.StatusServidor.Text = "Configurações Restauradas do Servidor com Sucesso!"
                    End If

                    Return True
                End If
            End If
        Else
            MsgBox("Não foram encontradas configurações gravadas no servidor!" & vbCr & "Não será possível restaurar.", MsgBoxStyle.Information, FuncoesGerais.nomeaplicativo)
        End If
        Return False
    End Function 
    ''' <summary>
    ''' Returns the next alert time from alertas.dat, whose lines are "HH:mm". The first line in
    ''' file order later than now is returned, or the second such line when maisum is True. When
    ''' none is later, it wraps to the first line. With 08:00, 12:00 and 18:00 at 10:30 it gives
    ''' 12:00:00, or 18:00:00 with maisum; at 19:00 it gives 08:00:00. This is the next alert only
    ''' when the file is sorted ascending.
    ''' </summary>
    Public Function retornaproximohorarioalerta(ByVal maisum As Boolean) As String
        Dim regex As Regex = New Regex("\r\n")
        Dim localculture As System.Globalization.CultureInfo = New CultureInfo("pt-BR")
        ' Both values become Dates with only a time part, so the comparison ignores the day.
        Dim horaatual As Date = Format(Now, "HH:mm:ss")
        Dim caminho As String = FuncoesGerais.App_Path & "alertas.dat"
        If ArquivoExiste(caminho) = False Then
            Return ""
        End If
        FuncoesGerais.DoEvents()
        ' The file is read with the ANSI code page of the pt-BR culture, whatever the machine's
        ' regional settings are.
        Dim arquivo As New StreamReader(caminho, System.Text.Encoding.GetEncoding(localculture.TextInfo.ANSICodePage))
        Dim linha As String = "0"
        While linha <> Nothing
            linha = arquivo.ReadLine
            If linha = Nothing Then
                Exit While
            End If
            Dim horariolido As Date = linha & ":00"
            If horariolido > horaatual Then
                If maisum = True Then
                    maisum = False
                Else
                    arquivo.Close()
                    ' The Date becomes text showing only the time, because its date part is empty.
                    ' The wrap-around branch below instead appends ":00" to the raw line.
                    Return horariolido
                End If
            End If

        End While
        arquivo.Close()
        Dim arquivo2 As New StreamReader(caminho, System.Text.Encoding.GetEncoding(localculture.TextInfo.ANSICodePage))
        Dim linha2 As String = arquivo2.ReadLine
        arquivo2.Close()
        Return linha2 & ":00"

    End Function
    ''' <summary>
    ''' Pushes punches saved in the offline store to the server and returns how many were inserted.
    ''' Records are 6 items: 0 local code, 1 date, 2 time "HH:mm", 3 employee, 4 reason, 5 origin. A
    ''' list starting with "ERRO" carries its error in items 1 and 2. A punch already on the server
    ''' for that employee and time is deleted locally as a duplicate. Otherwise it is inserted and
    ''' deleted locally only after the insert succeeds, so a failed insert is retried on the next
    ''' call.
    ''' </summary>
    Public Function Verificamarcacoesrealizadasoffline() As Integer  'verifica se existem marcações salvas no banco temporario sqlite
        Dim ContadorDeMarcacoes As Integer = 0
        Dim listaofflinetemporaria As New List(Of String)
        Dim Dadostmpoffline As New DadosInseridosOffline
        listaofflinetemporaria = Dadostmpoffline.RetornadadosinseridosOFFLINE(FuncoesGerais.ConexaoClienteCNPJ, "")
        If listaofflinetemporaria.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Não foram encontrados registros temporários"
            Return 0
        ElseIf listaofflinetemporaria.Item(0) = "ERRO" Then
            FrmTelaPrincipal.StatusServidor.Text = "ERRO EM PONTO TEMPORÁRIO: " & listaofflinetemporaria.Item(1) & " " & listaofflinetemporaria.Item(2)
            Return 0
        End If
        For cont2 = 0 To listaofflinetemporaria.Count - 1 Step 6
            Dim Dadoslinhaoffline As New Dadosinseridos
            Dim datamarcada As String = listaofflinetemporaria.Item(cont2 + 1)
            Dim HORAFICTICIADA As String = listaofflinetemporaria.Item(cont2 + 2)
            Dim codigooffline As String = listaofflinetemporaria.Item(cont2)
            Dim DATAHORAFICTICIADA As String = datamarcada & " " & HORAFICTICIADA & ":00"
            If Dadoslinhaoffline.verificasemarcacaoinseridosexiste(listaofflinetemporaria.Item(cont2 + 3), CDate(DATAHORAFICTICIADA), FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt) = False Then
                Dim codigo As Integer
                Dim Dadosin As New Dadosinseridos.inseridosObj
                ' The highest code is read again for every punch, so consecutive inserts get
                ' consecutive codes.
                codigo = Dadoslinhaoffline.RetornaMaiorcodigoCadastradoinseridos(FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
                codigo = codigo + 1
                Dadosin.codigo = codigo
                Dadosin.data = listaofflinetemporaria.Item(cont2 + 1)
                Dadosin.hora = listaofflinetemporaria.Item(cont2 + 2)
                Dadosin.codigofuncionario = listaofflinetemporaria.Item(cont2 + 3)
                Dadosin.motivo = listaofflinetemporaria.Item(cont2 + 4)
                Dadosin.origem = listaofflinetemporaria.Item(cont2 + 5)
                If IsNumeric(Dadoslinhaoffline.Gravarinserido(Dadosin, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)) = True Then
                    If Dadostmpoffline.ExcluirPontoOffline(FuncoesGerais.ConexaoClienteCNPJ, codigooffline) Then
                        Dim msglbl As String = "Marcação OFFLINE incluída com sucesso! C. Funcionário: (" & listaofflinetemporaria.Item(cont2 + 3) & ") Data e Hora " & listaofflinetemporaria.Item(cont2 + 1) & " - " & listaofflinetemporaria.Item(cont2 + 2)
                        ContadorDeMarcacoes = ContadorDeMarcacoes + 1
                        FrmTelaPrincipal.StatusServidor.Text = msglbl
                    End If

                End If
            Else
                If Dadostmpoffline.ExcluirPontoOffline(FuncoesGerais.ConexaoClienteCNPJ, codigooffline) Then
                    Dim msglbl As String = "Marcação OFFLINE desconsiderada por duplicidade com sucesso! C. Funcionário: (" & listaofflinetemporaria.Item(cont2 + 3) & ") Data e Hora " & listaofflinetemporaria.Item(cont2 + 1) & " - " & listaofflinetemporaria.Item(cont2 + 2)
                    FrmTelaPrincipal.StatusServidor.Text = msglbl
                End If
            End If
        Next
        Return ContadorDeMarcacoes
    End Function
    ''' <summary>
    ''' Re-encodes whatever the box shows as PNG and returns it as base64. The box must hold an
    ''' image.
    ''' </summary>
    Function ConvertImageToBase64String(PictureBox1 As PictureBox) As String
        Using ms As New System.IO.MemoryStream()
            PictureBox1.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function
    Function ConvertBase64ToByteArray(base64 As String) As Byte()
        Return Convert.FromBase64String(base64)
    End Function
    ''' <summary>
    ''' Loads an image from bytes. The stream stays open, as GDI+ needs for the lifetime of the
    ''' returned image. The return type is Object because none is declared.
    ''' </summary>
    Function convertbytetoimage(ByVal BA As Byte())
        Dim ms As New System.IO.MemoryStream(BA)
        Return Image.FromStream(ms)
    End Function
    ''' <summary>
    ''' Runs reader detection, shows the result on the given label and picture, and returns the
    ''' code: "0" none, "1" Nitgen, "2" Digital Persona, "3" iDBio.
    ''' </summary>
    Function DetectarLeitorBiometrico(lblleitordescrito As Label, PicLeitorDetectado As PictureBox) As String
        FrmTelaPrincipal.StatusServidor.Text = "Detectando Leitor Biométrico..."
        FuncoesGerais.DoEvents()
        Dim str As String = autodetectaleitorbiometrico()
        verificatipoleitor(str, lblleitordescrito, PicLeitorDetectado)
        If str = "0" Then
            FrmTelaPrincipal.StatusServidor.Text = "Leitor Biométrico NÃO Encontrado!"
        End If
        Return str
    End Function
    ''' <summary>
    ''' Codes 1 to 3 map to images 0 to 2 of FrmSobre.ImageList1. Any other code except "0" leaves
    ''' both controls unchanged.
    ''' </summary>
    Sub verificatipoleitor(leitor As String, lblleitordescrito As Label, PicLeitorDetectado As PictureBox)
        Select Case leitor
            Case "0"
                lblleitordescrito.Text = "Não encontrado!"
                PicLeitorDetectado.Image = Nothing
            Case "1"
                lblleitordescrito.Text = "Nitgen"
                PicLeitorDetectado.Image = FrmSobre.ImageList1.Images.Item(0)
            Case "2"
                lblleitordescrito.Text = "Digital Persona"
                PicLeitorDetectado.Image = FrmSobre.ImageList1.Images.Item(1)
            Case "3"
                lblleitordescrito.Text = "IDBio Control ID"
                PicLeitorDetectado.Image = FrmSobre.ImageList1.Images.Item(2)
        End Select
    End Sub
    ''' <summary>
    ''' Tries the SDKs in a fixed order, Nitgen, then Digital Persona, then iDBio, and stops at the
    ''' first that answers. The code is saved as option "02" even when it is 0, so the stored reader
    ''' type reflects the latest detection. The iDBio branch sets no text here because InitDevice
    ''' has already written its own status.
    ''' </summary>
    Function autodetectaleitorbiometrico() As String
        Dim tipodeleitor As Integer = 0
        FrmTelaPrincipal.StatusServidor.ForeColor = Color.Green
        FrmTelaPrincipal.StatusServidor.Text = "Detectando Sensor Biométrico..."
        If detectaleitornitgen() = True Then
            tipodeleitor = 1
            FrmTelaPrincipal.StatusServidor.Text = "Detecção de Leitor Biométrico Concluída! (Nitgen) "
        ElseIf detectaleitordigitalpersona() = True Then
            tipodeleitor = 2
            FrmTelaPrincipal.StatusServidor.Text = "Detecção de Leitor Biométrico Concluída! (Digital Persona) "
        ElseIf detectaleitorIDBio() = True Then
            tipodeleitor = 3
        End If
        FuncoesGerais.DoEvents()
        If tipodeleitor = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Detecção de Leitor Biométrico Concluída! (Leitor Não Detectado) "
        Else
            FrmTelaPrincipal.StatusServidor.ForeColor = Color.Green
        End If
        Configuracoes.Gravar_opcaoint_padrao("02", tipodeleitor, FuncoesGerais.App_Path)
        Return CStr(tipodeleitor)
    End Function
    ''' <summary>
    ''' With erroleitor set, the device is not touched. Ajustadllnitgen is called, and when it
    ''' returns True the application restarts; the result is False either way. Ajustadllnitgen also
    ''' returns True when the DLL is already present, so that case restarts too.
    ''' </summary>
    Function detectaleitornitgen() As Boolean
        If erroleitor = True Then
            If Ajustadllnitgen() Then
                MsgBox("Uma Biblioteca foi atualizada!" & vbCr & "O sistema será reiniciado!", vbInformation, FuncoesGerais.nomeaplicativo)
                System.Windows.Forms.Application.Restart()
            End If
            Return False
        End If
        Try
            Dim ConNb As New NITGEN.SDK.NBioBSP.NBioAPI
            Dim Device_Info0 As NITGEN.SDK.NBioBSP.NBioAPI.Type.DEVICE_INFO_0
            ConNb.OpenDevice(255)
            Dim statusValue As UInt32 = ConNb.GetDeviceInfo(255, Device_Info0)
            ' A nonzero status from GetDeviceInfo means no usable device, so the device is closed
            ' and the status label turns red. Status 0 reports success.
            If CInt(statusValue.ToString) <> 0 Then
                ConNb.CloseDevice(255)
                Dim erro As String
                Dim nserro As Double = statusValue
                erro = CDbl("261")
                FrmTelaPrincipal.StatusServidor.ForeColor = Color.Red
                Return False
            Else
                If statusValue = CDbl("0") Then
                    FrmTelaPrincipal.StatusServidor.ForeColor = Color.Green
                    FrmTelaPrincipal.StatusServidor.Text = "Leitor NITGEN DETECTADO com Sucesso!"
                    Return True
                End If
            End If
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Detectar Leitor Nitgen...Verifique a conexão com a porta USB e Reinicie o Sistema..."
            Return False
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Places NBioBSP.dll in App_Path when it is not already there. The source depends on pointer
    ''' size: 8 bytes (a 64-bit process) uses dlls\win64; otherwise Win32NT uses dlls\winxp and
    ''' other platforms dlls\win32. Returns True when the DLL was already present or the copy step
    ''' ran, even if the source was missing and nothing was copied. Returns False only on an
    ''' exception.
    ''' </summary>
    Function Ajustadllnitgen() As Boolean
        Dim destino As String = FuncoesGerais.App_Path & "NBioBSP.dll"
        Dim origem As String = FuncoesGerais.App_Path & "dlls\win64\NbioBSP.dll"
        Try
            If ArquivoExiste(destino) = True Then
                Return True
            End If
            FrmTelaPrincipal.StatusServidor.Text = "Ajustando Biblioteca..."
            FuncoesGerais.DoEvents()
            Dim textmp As String = System.Windows.Forms.Application.StartupPath.ToString

            If Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) = 8 Then

            Else

                Dim q As PlatformID = Environment.OSVersion.Platform
                If q = PlatformID.Win32NT Then
                    origem = FuncoesGerais.App_Path & "dlls\winxp\NbioBSP.dll"
                Else
                    origem = FuncoesGerais.App_Path & "dlls\win32\NbioBSP.dll"
                End If
               
            End If
            If ArquivoExiste(origem) = True And ArquivoExiste(destino) = False Then
                IO.File.Copy(origem, destino)
            End If
            Return True
        Catch ex As Exception
            Dim b As String = Err.Description
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Readers found by detectaleitordigitalpersona; CurrentReader keeps the first of them.
    ''' </summary>
    Private _readers As ReaderCollection
    Private CurrentReader As Reader
    Private m_IndexSearch As NITGEN.SDK.NBioBSP.NBioAPI.IndexSearch
    Private m_NBioAPI As NITGEN.SDK.NBioBSP.NBioAPI
    ''' <summary>
    ''' Lists Digital Persona readers through ReaderCollection.GetReaders and keeps the first as
    ''' CurrentReader. The ComboBox exists only to pick index 0 and is never shown. An exception
    ''' reports the first 100 characters of its message.
    ''' </summary>
    Private Function detectaleitordigitalpersona() As Boolean
        Try
            Dim ComboBox1 As New ComboBox
            _readers = ReaderCollection.GetReaders()
            For Each r As Reader In _readers
                ComboBox1.Items.Add(r.Description.SerialNumber)
            Next
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.SelectedIndex = 0
                CurrentReader = _readers(ComboBox1.SelectedIndex)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro verificando Driver Digital Persona..." & Mid(ex.Message, 1, 100)
            Return False
        End Try
    End Function
    Private Function detectaleitorIDBio() As Boolean
        Return InitDevice()
    End Function
    ''' <summary>
    ''' One iDBio handle shared for the life of the module and reused by every InitDevice call.
    ''' </summary>
    Private idbio As New CIDBio
    ''' <summary>
    ''' Asks the iDBio device for its version, serial and model, which arrive through the ByRef
    ''' arguments. A negative return code is a failure and is shown with the SDK's message. An
    ''' exception gives False with no status message.
    ''' </summary>
    Public Function InitDevice() As Boolean
        FrmTelaPrincipal.StatusServidor.Text = "Inicializando IDBio... "
        Dim version As String = ""
        Dim id As String = ""
        Dim model As String = ""
        Try
            Dim ret As RetCode = idbio.GetDeviceInfo(version, id, model)
            If ret < 0 Then
                FrmTelaPrincipal.StatusServidor.Text = "Falha ao conectar-se ao iDBio: " & CIDBio.GetErrorMessage(ret)
                Return False
            End If
            FrmTelaPrincipal.StatusServidor.Text = "iDBio conectado! Serial: " & id & " Modelo: " & model & " Versão:" & version
            Return True
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Builds the text receipt for punch NSR from three lookups: the punch, its employee, and that
    ''' employee's company, defaulting to company "1" when the employee has none. With
    ''' incluiassinatura, a signature of the finished text is appended.
    ''' </summary>
    Friend Function RetornaCorpoComprovante(ByVal NSR As Integer, ByVal incluiassinatura As Boolean) As String
        Dim dadosrep As New Dadosinseridos
        Dim REPtxt As String = ""
        Dim listamarcacao As List(Of String) = dadosrep.retornadadosinseridos(CStr(NSR), tipobasedados, ConexaoClienteCrypt)
        If listamarcacao.Count < 4 Then
            Return "REGISTRO NÃO LOCALIZADO: " & NSR & vbNewLine
        End If
        ' Punch record: item 1 date, 2 time, 3 employee code, 4 description. Employee record: item
        ' 3 name, 4 CPF, 27 PIS, 57 company code. Company record: item 1 name, 8 CNPJ, 11 CEP, 12
        ' state (first two characters used), 13 to 17 address parts. A company that is not found
        ' (an empty list) or an error list leaves the employer's name, CNPJ and address blank.
        Dim codigofunc As String = listamarcacao.Item(3) 'codigo funcionario
        Dim fun As New Dadosfuncionarios
        Dim dadosfuncionario As New List(Of String)
        dadosfuncionario = fun.Retornadadosfuncionarios(codigofunc, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt, False, False)
        Dim codigoempresa As String = dadosfuncionario.Item(57)
        If codigoempresa = "" Then
            codigoempresa = "1"
        End If
        Dim empr As New Dadosempresas
        Dim listadadosempresa As New List(Of String)
        listadadosempresa = empr.Retornadadosempresas(codigoempresa, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        Dim enderecotxt As String = ""
        If listadadosempresa.Count > 11 Then
            enderecotxt = listadadosempresa.Item(13) & " " & listadadosempresa.Item(14)
            Dim complemento As String = listadadosempresa.Item(15)
            If complemento.Trim <> "" Then
                enderecotxt = enderecotxt & " (" & complemento & ")"
            End If
            enderecotxt = enderecotxt & ", " & listadadosempresa.Item(16)
            enderecotxt = enderecotxt & vbNewLine & listadadosempresa.Item(17) & " " & Mid(listadadosempresa.Item(12), 1, 2)
            enderecotxt = enderecotxt & vbNewLine & "CEP:" & listadadosempresa.Item(11)

        End If
        Dim txtstfuncionario As String = dadosfuncionario.Item(3)
        Dim txtstpis As String = dadosfuncionario.Item(27)
        Dim txtstcpf As String = dadosfuncionario.Item(4)
        Dim txtstdatamarcacao As String = listamarcacao.Item(1)
        Dim txtsthoramarcacao As String = listamarcacao.Item(2)
        Dim txtstdescricao As String = listamarcacao.Item(4)
        REPtxt = "CONFIRMAÇÃO DE REGISTRO DE PONTO ELETRÔNICO"
        REPtxt = REPtxt & vbNewLine & "EMPREGADOR:" & If(listadadosempresa.Count > 11, listadadosempresa.Item(1), "")
        ' Empty only when the company lookup came back short, since a found company always adds
        ' the "CEP:" label.
        If enderecotxt.Replace(",", "").Trim <> "" Then
            REPtxt = REPtxt & vbNewLine & enderecotxt
        End If
        REPtxt = REPtxt & vbNewLine & "C.N.P.J:" & If(listadadosempresa.Count > 11, listadadosempresa.Item(8), "")
        REPtxt = REPtxt & vbNewLine & "-----------------------------------------------"
        REPtxt = REPtxt & vbNewLine & "FUNCIONARIO: " & txtstfuncionario
        REPtxt = REPtxt & vbNewLine & "PIS: " & txtstpis
        REPtxt = REPtxt & vbNewLine & "CPF: " & txtstcpf
        REPtxt = REPtxt & vbNewLine & "DATA: " & txtstdatamarcacao & " HORA: " & txtsthoramarcacao
        ' Format "00000000#" pads to nine digits, so NSR 42 prints as "000000042".
        REPtxt = REPtxt & vbNewLine & "NSR: " & NSR.ToString("00000000#")
        If txtstdescricao.Trim <> "" Then
            REPtxt = REPtxt & vbNewLine & "DESCRICAO: " & txtstdescricao
        End If
        REPtxt = REPtxt & vbNewLine & "-----------------------------------------------"
        REPtxt = REPtxt & vbNewLine & "Ponto Digital Carbon System" & vbNewLine & "www.pontodigital.example" & vbNewLine
        ' The CNPJ used for signing keeps only digits. A 15-digit value loses its first digit,
        ' leaving the 14 a CNPJ has.
        Dim cnpjstring As String = If(listadadosempresa.Count > 11, listadadosempresa.Item(8), "")
        cnpjstring = cnpjstring.Replace(".", "").Replace("-", "").Replace("/", "").Trim
        If cnpjstring.Length = 15 Then
            cnpjstring = Mid(cnpjstring, 2, 14)
        End If
        If incluiassinatura = True Then
            Dim comprovante_e_assinatura As String
            comprovante_e_assinatura = REPtxt
            ' The signature covers exactly the receipt text built so far, before the signature
            ' itself is appended.
            Dim byt1() As Byte = RecepcaoBiometrica.Sign(comprovante_e_assinatura, cnpjstring)
            If IsNothing(byt1) = False Then
                Dim assinatura As String = GetString(byt1)
                ' The signature text, "0x" included, is cut to 100 characters and appended
                ' straight after the receipt's final line break.
                assinatura = Mid(assinatura, 1, 100)
                REPtxt = comprovante_e_assinatura & assinatura
            End If
        End If
        Return REPtxt
    End Function
    ''' <summary>
    ''' Writes "0x" followed by each byte's decimal value with no separators, so bytes 1 and 255
    ''' give "0x1255".
    ''' </summary>
    Private Function GetString(myBytes() As Byte) As String
        Dim myString As New System.Text.StringBuilder()
        myString.Append("0x")
        Array.ForEach(Of Byte)(myBytes, Function(item) myString.Append(item.ToString()))
        Return myString.ToString()
    End Function

End Module
