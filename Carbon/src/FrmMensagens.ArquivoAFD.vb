Imports System.IO
Partial Public Class FrmMensagens
    Inherits System.Windows.Forms.Form

    Private Sub CmdGerarArquivoAFD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdGerarArquivoAFD.Click
        ' Both dates are built as day/month/year text. The month is the combo index plus one with
        ' two digits, so index 0 gives "01". IsDate then checks the text under the machine's
        ' regional settings, so an impossible day such as 31/02 is rejected here.
        Dim datainicio As String = Me.combodia4.Text & "/" & Format(Me.combomes4.SelectedIndex + 1, "0#") & "/" & Me.comboano4.Text.Trim
        Dim datafim As String = Me.combodia5.Text & "/" & Format(Me.combomes5.SelectedIndex + 1, "0#") & "/" & Me.comboano5.Text.Trim
        If Not IsDate(datainicio) Then
            MsgBox("Data Inválida!")
            Me.combodia4.Focus()
            Return
        End If
        If Not IsDate(datafim) Then
            MsgBox("Data Inválida!")
            Me.combodia5.Focus()
            Return
        End If
        ' The employer code defaults to "1". When the company combo text contains a hyphen,
        ' everything from two characters after it is taken, so "ABC - 12" yields "12".
        Dim codigoempregador As String = "1"
        Dim pos As Integer = InStr(Me.comboempresas0.Text, "-")
        If pos > 0 Then
            codigoempregador = Mid(Me.comboempresas0.Text, pos + 2)
        End If
        Dim datainicial As Date = Convert.ToDateTime(datainicio)
        Dim datafinal As Date = Convert.ToDateTime(datafim)
        Dim add As New SaveFileDialog
        add.Title = "Arquivo Fonte de Dados Jornada"
        add.InitialDirectory = 0
        add.FileName = "AFD_" & Format(datainicial, "ddMMyyyy") & Format(datafinal, "ddMMyyyy") & ".txt"
        add.Filter = "Arquivos Tipo Texto (*.txt)|*.txt"
        ' Cancelling the dialog or returning an empty name leaves before any database read or file
        ' write.
        If add.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return
        If Len(add.FileName) = 0 Then Return
        ' The waiting panel is shown, and DoEvents lets it paint before the database reads below
        ' block the UI thread.
        Call IniciaCarbonCarregando(CarbonCarregando1, "Aguarde..." & Chr(13) & "Gerando Arquivo Fonte de Dados" & Chr(13) & "Data início: " & datainicial & " Data Fim: " & datafinal, Me.Height, Me.Width)
        CarbonCarregando1.Visible = True
        DoEvents()
        Dim classebuscahorarios As New zalratec.Dadoshorarios
        Dim classebuscajustificativas As New zalratec.Dadosinseridos
        Dim nomearquivo As String = add.FileName
        ' The company data comes back as a flat list that is read by position below (indexes 1, 2,
        ' 4, 8, 17, 56, 60 and 61), so it must hold at least 62 entries.
        Dim dadosempresa As List(Of String) = classebuscaempresas.Retornadadosempresas(codigoempregador, tipobasedados, ConexaoClienteCrypt)
        ' The employee list is also flat, with 68 consecutive entries per employee. The loop below
        ' and the two lookup functions step through it with that stride.
        Dim dadosfuncionarios As List(Of String) = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, Me.ChkSomenteAtivos1.Checked)
        classebuscahorarios.Retornadadoshorarios("", tipobasedados, ConexaoClienteCrypt, False)
        Dim dadosjustificativas As List(Of String) = classebuscajustificativas.Retornadadosinseridosporperiodo(datainicial, datafinal, tipobasedados, ConexaoClienteCrypt)
        ' Option 129 holds the time zone text. When it is present, characters 5 and 6 must be
        ' numeric (a leading sign is accepted), otherwise generation stops. When it is absent, -3
        ' is used.
        Dim codigofuso As String = Configuracoes.Retorna_opcaotexto_padrao("129", App_Path)
        If codigofuso <> "" Then
            codigofuso = Mid(codigofuso, 5, 2)
            If IsNumeric(codigofuso) = False Then
                CarbonCarregando1.Visible = False
                MsgBox("Ajuste o Fuso Horário nas Configurações do Sistema", vbInformation, nomeaplicativo)
                Return
            End If
        Else
            codigofuso = "-3"
        End If
        Dim sinalfuso As String = "+"
        If InStr(codigofuso, "-") > 0 Then
            sinalfuso = "-"
        End If
        ' The offset becomes a signed HHmm suffix. For "-3", the sign is "-", 3 hours are added to
        ' midnight and "HHmm" gives "0300", so every timestamp ends in "-0300".
        Dim intfuso As Integer = Convert.ToInt16(codigofuso.Replace("-", ""))
        Dim datafuso As Date = CDate("00:00:00")
        datafuso = datafuso.AddHours(intfuso)
        codigofuso = sinalfuso & Format(datafuso, "HHmm")
        Dim tipoidentificador As Integer = 1
        Dim dataemissao As String = dadosempresa(2)
        Dim codigoreposicao As String = dadosempresa(60)
        codigoreposicao = codigoreposicao.Replace(".", "").Replace("-", "").Replace("/", "").Trim
        Dim tipoempresa As String = dadosempresa(4)
        Dim razaosocial As String = dadosempresa(17)
        Dim cnpjprincipal As String = dadosempresa(8)
        Dim cobjuga As String = dadosempresa(56)
        Dim cei As String = dadosempresa(61)
        Dim xlocal As String = dadosempresa(1)
        ' Separators are stripped from the CNPJ. A 15-digit result drops its first digit, and only
        ' 11 or 14 digits are accepted.
        Dim cnpjempresa As String = cnpjprincipal.Replace("/", "").Replace(" ", "").Replace("-", "").Replace(".", "").Replace("\", "")
        If cnpjempresa.Length = 15 Then
            cnpjempresa = Mid(cnpjempresa, 2)
        End If
        ' A company type of "0" switches the identifier digit written in the header and company
        ' records from 1 to 2.
        If tipoempresa = "0" Then
            tipoidentificador = 2
        End If
        If cnpjempresa.Length <> 11 And cnpjempresa.Length <> 14 Then
            ' The waiting panel is hidden before each early return, because nothing later in the
            ' method runs to hide it.
            CarbonCarregando1.Visible = False
            MsgBox("CNPJ ou CNPJ INVÁLIDO:" & cnpjempresa & vbCrLf & "Verifique no cadastro do empregador", vbInformation, nomeaplicativo)
            Return
        End If
        cobjuga = Espacoadireita(cobjuga, 14, "0")
        Dim cei12 As String = Espacoadireita(cei, 12, "0")
        Dim xlocal150 As String = Espacoaesquerda(xlocal, 150, " ")
        Dim datainicialtxt As String = Format(datainicial.Date, "yyyy-MM-dd")
        Dim datafinaltxt As String = Format(datafinal.Date, "yyyy-MM-dd")
        Dim codigofusotxt As String = codigofuso
        ' The generation time is written as yyyy-MM-ddTHH:mm plus ":00" and the offset, for
        ' example "T14:05:00-0300". Seconds are always 00.
        Dim horaatual As String = Format(Now, "yyyy-MM-dd") & "T" & Format(Now, "HH:mm") & ":00" & codigofusotxt
        ' ISO-8859-1 is used both here and when the file is read back for signing, so the text
        ' read back matches what was written, for characters that encoding can hold.
        Using texto As New StreamWriter(nomearquivo, False, System.Text.Encoding.GetEncoding("ISO-8859-1"))
            Dim linha As String
            Dim tipo2iniciallinha As String = "02"
            Dim pis21 As String = classeconfiguracoes.Retorna_opcaotexto_padrao("134", App_Path)
            Dim pis21txt As String = Espacoadireita("1", 9, "0")
            If pis21 <> "" And IsNumeric(pis21) Then
                pis21txt = Espacoadireita(pis21, 9, "0")
            End If
            Dim pis22 As String = "00BR5120220004054"
            Dim pis23 As String = FrmSobre.lblversao.Text
            Dim cnpjeciponto As String = "12345678000100"
            ' The header record has the fixed number "0000000001", the identifier digit and the
            ' CNPJ padded to 14 with zeros. These are followed by the other company fields, the
            ' period dates, the generation time and fixed values, and then 30 spaces.
            linha = "0000000001" & tipoidentificador & Espacoaesquerda(cnpjempresa, 14, "0") & cobjuga & UCase(xlocal150) & pis22 & datainicialtxt & datafinaltxt & horaatual & "0031" & cnpjeciponto & Espacoaesquerda(" ", 30, " ")
            ' The CRC is computed over the record before CR LF is added, so the line break is
            ' outside the checksum. The company and employee records follow the same order.
            Dim crccadeiaoriginal As String = RetornaCRC16String(linha)
            linha = linha & crccadeiaoriginal
            linha = linha & Chr(13) & Chr(10)
            texto.Write(linha)
            ' The company date from index 2 is given a fixed time of 13:00:00 with the same
            ' offset.
            Dim datahoramudancaconfiguracao As String = Format(Convert.ToDateTime(dataemissao), "yyyy-MM-dd") & "T" & "13:00:00" & codigofusotxt
            ' The company record is numbered "0000000012" and is closed by its own CRC, like the
            ' header.
            Dim pispreheader1a As String = "0000000012"
            tipo2iniciallinha = tipo2iniciallinha & datahoramudancaconfiguracao
            tipo2iniciallinha = tipo2iniciallinha & Espacoaesquerda(codigoreposicao, 14, "0")
            pispreheader1a = pispreheader1a & datahoramudancaconfiguracao & Espacoaesquerda(codigoreposicao, 14, "0") & tipoidentificador & Espacoaesquerda(cnpjempresa, 14, "0")
            pispreheader1a = pispreheader1a & "00" & cei12
            pispreheader1a = pispreheader1a & xlocal
            pispreheader1a = pispreheader1a & Espacoaesquerda(razaosocial, 100, " ")
            crccadeiaoriginal = RetornaCRC16String(pispreheader1a)
            pispreheader1a = pispreheader1a & crccadeiaoriginal
            pispreheader1a = pispreheader1a & Chr(13) & Chr(10)
            texto.Write(pispreheader1a)
            ' Employee records are numbered from 2 and written with nine digits, so 2 becomes
            ' "000000002". The counter keeps running into the punch records.
            Dim numerolinha As Integer = 2
            Dim NUMEROSFUNCIONARIOS As Integer = 0

            For I As Integer = 0 To dadosfuncionarios.Count - 1
                NUMEROSFUNCIONARIOS += 1
                Dim idfuncionario As String = dadosfuncionarios(I + 0)
                Dim datamudancahorario As String = dadosfuncionarios(I + 1)
                Dim cpffuncionario As String = dadosfuncionarios(I + 4)
                cpffuncionario = cpffuncionario.Replace(".", "").Replace(" ", "").Replace("-", "")
                Dim numerocracha As String = dadosfuncionarios(I + 27)
                numerocracha = numerocracha.Replace(".", "").Replace(" ", "").Replace("-", "")
                Dim nomefuncionario As String = dadosfuncionarios(I + 3)
                ' The change date is parsed with noon appended, then written twice below as a
                ' timestamp with the offset.
                Dim datamudancahorariotxt As Date = Convert.ToDateTime(datamudancahorario & " " & "12:00:00")
                Dim datahoramudancahorariotxt As String = Format(datamudancahorariotxt, "yyyy-MM-dd") & "T" & Format(datamudancahorariotxt, "HH:mm") & ":00" & codigofusotxt
                ' Record type "5" is followed by both timestamps, then "I", the CPF padded to 12,
                ' the name to 52, the id to 4 and the company code to 11.
                Dim cadeia3original As String = numerolinha.ToString("00000000#") & "5"
                cadeia3original = cadeia3original & datahoramudancahorariotxt
                cadeia3original = cadeia3original & datahoramudancahorariotxt
                cadeia3original = cadeia3original & "I"
                cadeia3original = cadeia3original & Espacoaesquerda(cpffuncionario, 12, "0")
                cadeia3original = cadeia3original & Espacoaesquerda(nomefuncionario, 52, "")
                cadeia3original = cadeia3original & Espacoaesquerda(idfuncionario, 4, "0")
                cadeia3original = cadeia3original & Espacoaesquerda(codigoreposicao, 11, "0")
                crccadeiaoriginal = RetornaCRC16String(cadeia3original)
                cadeia3original = cadeia3original & crccadeiaoriginal
                numerolinha = numerolinha + 1
                cadeia3original = cadeia3original & Chr(13) & Chr(10)
                texto.Write(cadeia3original)
                ' This skips the rest of the employee's 68 entries. The list length must be a
                ' multiple of 68 for the offset reads above to stay in range.
                I = I + 67
            Next
            Dim totalmarcacoes As Integer = 0
            Dim numerojustificativas As Integer = 0
            ' Inserted punches use a stride of 6 (the loop step plus 5 at the end). Date, time,
            ' employee id, justification id and presence type are read at offsets 1 to 5.
            For I As Integer = 0 To dadosjustificativas.Count - 1
                numerojustificativas = numerojustificativas + 1
                Dim idfuncionario As String = dadosjustificativas(I + 3)
                Dim idjustificativa As String = dadosjustificativas(I + 4)
                Dim tipopresenca As String = dadosjustificativas(I + 5)
                ' The CPF is looked up by employee id in the employee list. An unknown id gives
                ' "0", which is then padded to 12 characters.
                Dim cpffuncionario As String = RetornaCPFFuncionarionaLista(idfuncionario, dadosfuncionarios)
                cpffuncionario = cpffuncionario.Replace(".", "").Replace("-", "").Replace("/", "")
                Dim datajustificativa As String = dadosjustificativas(I + 1)
                Dim horajustificativa As String = dadosjustificativas(I + 2)
                Dim datahoramarcacao As Date = Convert.ToDateTime(datajustificativa & " " & horajustificativa & ":00")
                Dim datahoramarcacaotxt As String = Format(datahoramarcacao, "yyyy-MM-dd") & "T" & Format(datahoramarcacao, "HH:mm") & ":00" & codigofusotxt
                Dim tripreheader1a As String = numerolinha.ToString("00000000#") & "7"
                tripreheader1a = tripreheader1a & datahoramarcacaotxt
                tripreheader1a = tripreheader1a & Espacoadireita(cpffuncionario, 12, "0")
                tripreheader1a = tripreheader1a & datahoramarcacaotxt
                ' A justification id of "9" writes code "01", and any other id writes "03". A
                ' presence type containing OFFLINE adds "1", otherwise "0".
                If idjustificativa = "9" Then
                    tripreheader1a = tripreheader1a & "01"
                Else
                    tripreheader1a = tripreheader1a & "03"
                End If
                If InStr(tipopresenca, "OFFLINE") > 0 Then
                    tripreheader1a = tripreheader1a & "1"
                Else
                    tripreheader1a = tripreheader1a & "0"
                End If
                numerolinha = numerolinha + 1
                ' Unlike the other records, a type 7 line ends with the SHA-256 string of its
                ' content instead of a CRC. The hash is computed before CR LF is added.
                tripreheader1a = tripreheader1a & CarbonOffline.Criptografia.Crypto.GenerateSHA256String(tripreheader1a)
                tripreheader1a = tripreheader1a & Chr(13) & Chr(10)
                texto.Write(tripreheader1a)
                I = I + 5
            Next
            ' The trailer is "999999999", then six nine-digit counters and a final "9", with no
            ' checksum. For 3 employees, the employee counter is "000000003".
            Dim triheader2 As Integer = 1
            Dim trastrailer As String = "999999999"
            trastrailer = trastrailer & Espacoaesquerda(triheader2, 9, "0")
            trastrailer = trastrailer & Espacoaesquerda("0", 9, "0")
            trastrailer = trastrailer & Espacoaesquerda("0", 9, "0")
            trastrailer = trastrailer & Espacoaesquerda(NUMEROSFUNCIONARIOS, 9, "0")
            trastrailer = trastrailer & Espacoaesquerda(totalmarcacoes, 9, "0")
            trastrailer = trastrailer & Espacoaesquerda(numerojustificativas, 9, "0")
            trastrailer = trastrailer & "9"
            trastrailer = trastrailer & Chr(13) & Chr(10)
            texto.Write(trastrailer)
            texto.Close()
        End Using
        CarbonCarregando1.Visible = False
        ' The closed file is read back whole, line breaks included, and that exact text is what
        ' gets signed.
        Dim stringarquivo As String = ""
        Using reader As New StreamReader(nomearquivo, System.Text.Encoding.GetEncoding("ISO-8859-1"))
            stringarquivo = reader.ReadToEnd
        End Using
        ' The certificate is searched for by the cleaned company CNPJ, unless the user typed
        ' another value in the certificate box.
        Dim cnpjcertificado As String = cnpjempresa
        If Me.TxtCNPJCERTIFICADO.Text.Trim <> "" Then
            cnpjcertificado = Me.TxtCNPJCERTIFICADO.Text
        End If
        ' Without a certificate, the file stays unsigned on disk. The certificate frame then opens
        ' with the CNPJ filled in, so the user can change it and generate again.
        Dim resultassinatura() As Byte = Sign(stringarquivo, cnpjcertificado)
        If Not IsNothing(resultassinatura) Then
            ' The signature becomes "0x" plus decimal byte values, cut to 100 characters. The file
            ' is deleted and rewritten in the same encoding, with that text appended after the
            ' trailer and no line break.
            Dim strassinatura As String = GetString(resultassinatura)
            strassinatura = Mid(strassinatura, 1, 100)
            File.Delete(nomearquivo)
            Using texto As New StreamWriter(nomearquivo, False, System.Text.Encoding.GetEncoding("ISO-8859-1"))
                texto.Write(stringarquivo)
                texto.Write(strassinatura)
            End Using
        Else
            If Me.TxtCNPJCERTIFICADO.Text.Trim = "" Then
                Me.TxtCNPJCERTIFICADO.Text = cnpjempresa
            End If
            Me.FrameCNPJCertificado.Visible = True
        End If
        ' The success prompt appears whether or not the signature was added.
        Dim resposta As MsgBoxResult = MsgBox("Arquivo Gerado com Sucesso!" & Chr(13) & "Deseja Visualiza-lo?" & Chr(13) & "Caminho: " & nomearquivo, MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo)
        If resposta = MsgBoxResult.Yes Then
            If ArquivoExiste(nomearquivo) Then
                Process.Start(nomearquivo)
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Arquivo não encontrado: " & nomearquivo
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each byte is appended in decimal with no padding or separator, so bytes 1 and 23 give
    ''' "0x123", as do bytes 12 and 3.
    ''' </summary>
    Private Shared Function GetString(myBytes As Byte()) As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("0x")
        Array.ForEach(Of Byte)(myBytes, Sub(item) sb.Append(item.ToString()))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Each byte is mapped to the character with that code, one character per byte.
    ''' </summary>
    Private Function Byte2Str(ByVal gByte() As Byte) As String
        Dim i As Integer
        Dim sOut As String = ""
        For i = 0 To gByte.Length - 1
            sOut += Chr(gByte(i))
        Next
        Return sOut
    End Function

    ''' <summary>
    ''' The UTF-16 bytes of the text are hashed with SHA-1, and the signature is checked against the
    ''' public key of the certificate file at certPath. This is the same hashing that Sign uses.
    ''' </summary>
    Private Shared Function Verify(ByVal [text] As String, ByVal signature As [Byte](), ByVal certPath As String) As Boolean
        Dim cert As New System.Security.Cryptography.X509Certificates.X509Certificate2(certPath)
        Dim rsaProv As System.Security.Cryptography.RSACryptoServiceProvider = DirectCast(cert.PublicKey.Key, System.Security.Cryptography.RSACryptoServiceProvider)
        Dim sha1 As New System.Security.Cryptography.SHA1Managed()
        Dim textBytes As [Byte]() = New System.Text.UnicodeEncoding().GetBytes(text)
        Dim hash As Byte() = sha1.ComputeHash(textBytes)
        Return rsaProv.VerifyHash(hash, System.Security.Cryptography.CryptoConfig.MapNameToOID("SHA1"), signature)
    End Function

    ' Signs a text string with the certificate identified by certSubject
    ' in the CurrentUser personal certificate store and returns
    ' the signature as a byte array.
    Public Shared Function [Sign](ByVal [text] As String, ByVal certSubject As String) As Byte()
        ' The current user's personal store is searched. Every certificate whose subject contains
        ' certSubject replaces the previous match, so the last match in store order is used.
        Dim store As New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreName.My, System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        store.Open(System.Security.Cryptography.X509Certificates.OpenFlags.[ReadOnly])
        Dim signature As [Byte]()
        Dim csp As System.Security.Cryptography.RSACryptoServiceProvider = Nothing
        For Each cert As System.Security.Cryptography.X509Certificates.X509Certificate2 In store.Certificates
            If cert.Subject.Contains(certSubject) Then
                ' The cast needs a certificate whose private key is exposed as
                ' RSACryptoServiceProvider.
                csp = DirectCast(cert.PrivateKey, System.Security.Cryptography.RSACryptoServiceProvider)
            End If
        Next
        ' When nothing matches, a message is shown and Nothing is returned, which the caller
        ' treats as unsigned.
        If csp Is Nothing Then
            MsgBox("Certificado Digital não encontrado no repositório!" & vbCrLf & "Não foi possível assinar digitalmente o arquivo gerado!" & vbCrLf & "CNPJ Consultado:" & certSubject, vbInformation, nomeaplicativo)
            signature = Nothing
        Else
            ' The text is encoded as UTF-16 before SHA-1 hashing, so the signature covers those
            ' bytes, not the ISO-8859-1 bytes in the file.
            Dim sha1 As New System.Security.Cryptography.SHA1Managed()
            Dim data As [Byte]() = New System.Text.UnicodeEncoding().GetBytes(text)
            Dim hash As Byte() = sha1.ComputeHash(data)
            signature = csp.SignHash(hash, System.Security.Cryptography.CryptoConfig.MapNameToOID("SHA1"))
        End If
        store.Close()
        Return signature
    End Function

    ''' <summary>
    ''' Only the first entry of each 68-entry block, the id, is compared, and the entry 4 after it
    ''' is returned. For the second employee, the id is at 68 and the CPF at 72. The result is "0"
    ''' when no block matches.
    ''' </summary>
    Private Function RetornaCPFFuncionarionaLista(ByVal codigofuncionario As String, ByVal listadadosfuncionarios As List(Of String)) As String
        For I As Integer = 0 To listadadosfuncionarios.Count - 1
            If listadadosfuncionarios(I) = codigofuncionario Then
                Return listadadosfuncionarios(I + 4)
            End If
            I = I + 67
        Next
        Return "0"
    End Function

    ''' <summary>
    ''' This is the same scan as the CPF lookup, but it returns the entry 58 after the matching id,
    ''' or "0".
    ''' </summary>
    Private Function RetornaCargaHorariaFuncionarionaLista(ByVal codigofuncionario As String, ByVal listadadosfuncionarios As List(Of String)) As String
        For I As Integer = 0 To listadadosfuncionarios.Count - 1
            If listadadosfuncionarios(I) = codigofuncionario Then
                Return listadadosfuncionarios(I + 58)
            End If
            I = I + 67
        Next
        Return "0"
    End Function

    ''' <summary>
    ''' A receipt is validated by signing its rebuilt body again with the CNPJ's certificate. The
    ''' first 100 characters of the resulting "0x" text are compared with what the user pastes.
    ''' </summary>
    Private Sub CmdValidaCOmprovante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdValidaCOmprovante.Click
        Dim nsr As String = InputBox("DIGITE O NSR (Código) DO COMPROVANTE", nomeaplicativo)
        If nsr.Trim = "" Or IsNumeric(nsr) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "NSR Inválido - Operação Cancelada"
        End If
        ' An empty or non-numeric NSR stops here, before CInt converts it below.
        If nsr.Trim = "" Or IsNumeric(nsr) = False Then
            FrmTelaPrincipal.StatusServidor.Text = "NSR Inválido - Operação Cancelada"
            Return
        End If
        ' Company 1's CNPJ, cleaned and cut to 14 digits when it has 15, is only offered as the
        ' default in the prompt.
        Dim dadosempresa As List(Of String) = classebuscaempresas.Retornadadosempresas("1", tipobasedados, ConexaoClienteCrypt)
        Dim cnpjsugerido As String = ""
        If dadosempresa.Count > 4 Then
            cnpjsugerido = dadosempresa(8)
            cnpjsugerido = cnpjsugerido.Replace(".", "").Replace("-", "").Replace("/", "").Trim
            If cnpjsugerido.Length = 15 Then
                cnpjsugerido = Mid(cnpjsugerido, 2, 14)
            End If
        End If
        Dim cnpjempresa As String = InputBox("DIGITE O CNPJ DO EMPREGADOR", nomeaplicativo, cnpjsugerido)
        Dim idassinaturadigital As String = InputBox("COLE A ASSINATURA DIGITAL GERADA COM SEU CERTIFICADO AO FINAL DO COMPROVANTE", nomeaplicativo)
        Dim stringcomprovante As String = RetornaCorpoComprovante(CInt(nsr), False)
        ' The typed CNPJ gets the same cleaning, because it is matched inside certificate
        ' subjects.
        cnpjempresa = cnpjempresa.Replace(".", "").Replace("-", "").Replace("/", "").Trim
        If cnpjempresa.Length = 15 Then
            cnpjempresa = Mid(cnpjempresa, 2, 14)
        End If
        ' A match needs the same certificate and the same rebuilt receipt text as when the pasted
        ' signature was made.
        Dim resultassinatura() As Byte = RecepcaoBiometrica.Sign(stringcomprovante, cnpjempresa)
        If Not IsNothing(resultassinatura) Then
            Dim strassinatura As String = GetString(resultassinatura)
            If Mid(strassinatura, 1, 100) = idassinaturadigital Then
                FrmTelaPrincipal.StatusServidor.Text = "Assinatura VALIDADA com Sucesso!"
                MsgBox("Assinatura VALIDADA com Sucesso!", vbInformation, nomeaplicativo)
            Else
                FrmTelaPrincipal.StatusServidor.Text = "Assinatura INVÁLIDA!"
                MsgBox("Assinatura INVÁLIDA!", vbInformation, nomeaplicativo)
            End If
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Assinatura INVÁLIDA!" & "Certificado não encontrado para o CNPJ: " & cnpjempresa
            MsgBox("Assinatura INVÁLIDA!" & vbCrLf & "Certificado não encontrado para o CNPJ: " & cnpjempresa, vbInformation, nomeaplicativo)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box strips separators, so the value matches the digits-only form used when
    ''' searching certificate subjects.
    ''' </summary>
    Private Sub TxtCNPJCERTIFICADO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCNPJCERTIFICADO.LostFocus
        Me.TxtCNPJCERTIFICADO.Text = Me.TxtCNPJCERTIFICADO.Text.Replace(".", "").Replace("/", "").Replace("-", "").Replace("\", "").Trim
    End Sub

    ''' <summary>
    ''' Permission 52 is required. The button stays disabled after the date and user frames open.
    ''' </summary>
    Private Sub cmdexcluiapresentacoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexcluiapresentacoes.Click
        If verificaseusuariotempermissao(52) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", vbInformation, "ACESSO NEGADO!")
            Return
        End If
        Me.lbloquedeseja.Text = "Excluir Apresentações de Justificativa"
        Me.framedata.Visible = True
        Me.frameusuario.Visible = True
        Me.cmdexcluiapresentacoes.Enabled = False
    End Sub

    ''' <summary>
    ''' This runs on every keystroke and queries the database each time. The execute button is
    ''' enabled only while the typed code exists, and entry 1 of the user data is shown as the name.
    ''' </summary>
    Private Sub txtcodusuario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodusuario.TextChanged
        Dim classedadosusuario As New zalratec.Dadosusuarios
        If classedadosusuario.verificasecodigousuariosexiste(Me.txtcodusuario.Text, tipobasedados, ConexaoClienteCrypt) Then
            Me.txtnomeusuario.Text = classedadosusuario.Retornadadosusuario(Me.txtcodusuario.Text, tipobasedados, ConexaoClienteCrypt)(1)
            Me.txtnomeusuario.BackColor = Color.Aqua
            Me.cmdexecutafuncao.Enabled = True
        Else
            Me.cmdexecutafuncao.Enabled = False
            Me.txtnomeusuario.Text = "SELECIONE O USUÁRIO"
            Me.txtnomeusuario.BackColor = Color.White
        End If
    End Sub

    Private Sub cmdexecutafuncao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexecutafuncao.Click
        Dim classedadosjustificativas As New zalratec.Dadosapresentacoes
        Dim classedadosusuario As New zalratec.Dadosusuarios
        ' The user code is checked again here, independent of the button state set by the text
        ' change handler.
        If Me.txtcodusuario.Text.Trim = "" Or classedadosusuario.verificasecodigousuariosexiste(Me.txtcodusuario.Text, tipobasedados, ConexaoClienteCrypt) <> "1" Then
            MsgBox("Selecione um Usuário Válido", vbInformation, nomeaplicativo)
            Me.txtcodusuario.Focus()
            Return
        End If
        If Not IsDate(Me.txtdata.Text) Then
            MsgBox("Selecione um DATA Válida", vbInformation, nomeaplicativo)
            Me.txtdata.Focus()
            Return
        End If
        Dim escolha As MsgBoxResult = MsgBox("Deseja Realmente APAGAR TODAS AS APRESENTAÇÕES DE JUSTIFICATIVA conforme dados abaixo?" & Chr(13) & "Usuário: " & Me.txtnomeusuario.Text & Chr(13) & "Código: " & Me.txtcodusuario.Text & Chr(13) & "Data do Cadastro: " & Me.txtdata.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo)
        ' The question offers only Yes and No, so any answer but No deletes every presentation of
        ' that user for that date.
        If escolha <> MsgBoxResult.No Then
            If Me.Excluirapresentacoesusuario(Me.txtcodusuario.Text, Me.txtdata.Text) Then
                Me.cmdexecutafuncao.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletion goes through Dadosapresentacoes. The outcome is shown, and the result is whether
    ''' the data layer reported success.
    ''' </summary>
    Public Function Excluirapresentacoesusuario(ByVal codigousuario As String, ByVal datacadastro As String) As Boolean
        Dim classedadosjustificativas As New zalratec.Dadosapresentacoes
        If classedadosjustificativas.ExcluirApresentacaousuariodata(codigousuario, datacadastro, tipobasedados, ConexaoClienteCrypt) Then
            MsgBox("Apresentações Excluídas com Sucesso!", vbInformation, nomeaplicativo)
            Return True
        Else
            MsgBox("Erro ao Excluir Justificativas!", vbInformation, nomeaplicativo)
            Return False
        End If

    End Function

End Class
