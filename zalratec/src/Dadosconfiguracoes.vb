Public Class Dadosconfiguracoes

    ''' <summary>
    ''' Shared SQL text for the instance. Each method assigns its own statement here before setting
    ''' CommandText, so a value left by an earlier call only reaches the command constructors and is
    ''' then replaced. Overlapping calls on one instance would all write to this same field.
    ''' </summary>
    Public strInstrucao As String = String.Empty
    ''' <summary>
    ''' True, the default, sends the methods that consult it to MySqlConnector, and False sends them
    ''' to SqlClient. It is ignored by the methods taking a tipobase or tipobasedados argument and
    ''' by the server methods that always use MySqlConnector.
    ''' </summary>
    Public BaseMySQLclienteuso As Boolean = True


    ''' <summary>
    ''' Replaces the stored file of an existing cnpj row with the current bytes of caminhoarquivo.
    ''' The file is read before the Try, so a file that cannot be opened throws to the caller
    ''' instead of becoming an error string. The result is "1" whenever the UPDATE runs, even if no
    ''' row had that cnpj, because the affected-row count is not checked.
    ''' </summary>
    Public Function Atualizarconfiguracoes(cnpjconfiguracao As String, caminhoarquivo As String, strConexao As String) As String
        Dim strSavefile As String
        ' Both provider objects are built from the one connection string although only one is
        ' opened; the Finally below disposes both connections.
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)

        ' OpenOrCreate means a missing path is created as an empty file rather than failing, and
        ' is then uploaded as a single zero byte.
        Dim streamdoarquivodeconfiguracao As New System.IO.FileStream(caminhoarquivo, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        ' A Visual Basic array bound is the upper index, so this array is one byte longer than the
        ' file. A 300-byte file gives indices 0 to 300, which is 301 bytes, with the last one left
        ' at zero. That trailing byte is stored too, and Carregaarquivoconfiguracoesservidor drops
        ' it again by writing only UBound bytes.
        Dim imagem() As Byte = New Byte(streamdoarquivodeconfiguracao.Length) {}
        streamdoarquivodeconfiguracao.Read(imagem, 0, streamdoarquivodeconfiguracao.Length) : streamdoarquivodeconfiguracao.Close()

        Try
            If BaseMySQLclienteuso = True Then
                ' The bytes go in as a parameter value, so file content never enters the SQL text.
                strInstrucao = "UPDATE configuracoes SET arquivo = @arquivo Where cnpj = @cnpj"
                cmm.CommandText = strInstrucao : cmm.Connection = cnm

                ' Both parameters are bound by name, so the order in which they are added does not
                ' matter for either provider.
                cmm.Parameters.AddWithValue("@cnpj", cnpjconfiguracao)
                cmm.Parameters.AddWithValue("@arquivo", imagem)

                cnm.Open()
                cmm.ExecuteNonQuery() : cnm.Close()
                Return "1"
            Else
                strInstrucao = "UPDATE configuracoes SET arquivo = @arquivo Where cnpj = @cnpj"
                cm.CommandText = strInstrucao : cm.Connection = cn

                cm.Parameters.AddWithValue("@cnpj", cnpjconfiguracao)
                cm.Parameters.AddWithValue("@arquivo", imagem)

                cn.Open()
                cm.ExecuteNonQuery() : cn.Close()
                Return "1"
            End If

        Catch ex As Exception
            ' Err.Description holds the message of the exception caught here, and Mid keeps its
            ' first 100 characters. Callers can tell failure from success only because the result
            ' is not "1".
            strSavefile = "Erro ao Atualizar Configuração... " & Mid(Err.Description, 1, 100)
            Return strSavefile
        Finally
            ' Runs after either Return or the Catch, so both connections are released even when
            ' only one was opened or the open itself failed.
            cnm.Dispose() : cn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Inserts a new configuracoes row for the cnpj with the bytes of caminhoarquivo. Unlike
    ''' Atualizarconfiguracoes, the file is read inside the Try, so an unreadable file also comes
    ''' back as an error string. Whether a second row for the same cnpj is refused depends on the
    ''' table's constraints.
    ''' </summary>
    Public Function Gravarconfiguracoes(cnpjconfiguracao As String, caminhoarquivo As String, strConexao As String) As String
        Dim strSavefile As String
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)
        Try

            Dim streamdoarquivodeconfiguracao As New System.IO.FileStream(caminhoarquivo, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
            ' Same sizing as in Atualizarconfiguracoes: the stored blob is the file plus one
            ' trailing zero byte.
            Dim imagem() As Byte = New Byte(streamdoarquivodeconfiguracao.Length) {}
            streamdoarquivodeconfiguracao.Read(imagem, 0, streamdoarquivodeconfiguracao.Length) : streamdoarquivodeconfiguracao.Close()

            ' The INSERT names no columns, so it depends on the table having exactly cnpj and then
            ' arquivo, in that order.
            strInstrucao = "INSERT INTO configuracoes VALUES(@cnpj, @arquivo )"
            If BaseMySQLclienteuso = True Then
                cmm.CommandText = strInstrucao : cmm.Connection = cnm

                cmm.Parameters.AddWithValue("@cnpj", cnpjconfiguracao)
                cmm.Parameters.AddWithValue("@arquivo", imagem)

                cnm.Open()
                cmm.ExecuteNonQuery() : cnm.Close()
                Return "1"
            Else
                cm.CommandText = strInstrucao : cm.Connection = cn

                cm.Parameters.AddWithValue("@cnpj", cnpjconfiguracao)
                cm.Parameters.AddWithValue("@arquivo", imagem)

                cn.Open()
                cm.ExecuteNonQuery() : cn.Close()
                Return "1"
            End If

        Catch ex As Exception
            strSavefile = "Erro ao Salvar Configurações no Servidor... " & Mid(Err.Description, 1, 100)
            Return strSavefile
        Finally
            cnm.Dispose() : cn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Looks up the cnpj in configuracoes and answers with one of three strings: "1" when at least
    ''' one row matches, "0" when none does, or an error message. A caller that compares only with
    ''' "1" therefore treats a failed query the same as an absent row.
    ''' </summary>
    Public Function Verificasearquivoconfiguracoesexiste(cnpj As String, strConexao As String) As String
        Dim seleciona As String
        Dim datatabela As New DataTable : Dim dadosdaserver As New DataSet
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)
        Try

            ' Only the key column is selected, because the row count alone decides the answer.
            strInstrucao = "SELECT cnpj FROM configuracoes where cnpj = @cnpj"

            If BaseMySQLclienteuso = True Then
                cmm.CommandText = strInstrucao : cmm.Connection = cnm
                cmm.Parameters.AddWithValue("@cnpj", cnpj)
                cnm.Open()
                ' The adapter finds the connection already open and leaves it open after Fill,
                ' which is why Close follows; Tables(0) is the single result set of the SELECT.
                Dim da As New MySqlConnector.MySqlDataAdapter(cmm) : da.Fill(dadosdaserver) : datatabela = dadosdaserver.Tables(0) : cnm.Close()
            Else
                cm.CommandText = strInstrucao : cm.Connection = cn
                cm.Parameters.AddWithValue("@cnpj", cnpj)
                cn.Open()
                Dim da As New SqlClient.SqlDataAdapter(cm) : da.Fill(dadosdaserver) : datatabela = dadosdaserver.Tables(0) : cn.Close()
            End If

            If datatabela.Rows.Count > 0 Then
                Return "1"
            Else
                Return "0"
            End If
        Catch ex As Exception
            seleciona = "Erro ao Verificar se arquivo configuração existe... " & Mid(Err.Description, 1, 100)
            Return seleciona
        End Try
    End Function

    ''' <summary>
    ''' Downloads the stored file for a cnpj and writes it to destinoarquivo. It returns "1" when
    ''' destinoarquivo exists afterwards, "0" when it does not, or an error string.
    ''' </summary>
    Public Function Carregaarquivoconfiguracoesservidor(cnpj As String, destinoarquivo As String, strConexao As String) As String
        Dim seleciona As String
        Dim datatabela As New DataTable : Dim dadosdaserver As New DataSet
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)


        Dim logotipo As String = String.Empty
        Dim descricaologo As String = String.Empty
        Dim tiposervico As String = String.Empty
        Dim codigoinc As String = String.Empty
        Dim qtdimagens As Integer = 0
        Dim imagem(0) As Byte
        Dim vetorSaidaLogotipo() As Byte = Nothing
        Try
            Dim bytes() As Byte = Nothing
            ' The blob comes back through a DataSet, so the whole file is held in memory before it
            ' is written out.
            strInstrucao = "SELECT arquivo FROM configuracoes where cnpj = @cnpj"
            If BaseMySQLclienteuso = True Then
                cmm.CommandText = strInstrucao : cmm.Connection = cnm
                cmm.Parameters.AddWithValue("@cnpj", cnpj)
                cnm.Open()
                Dim da As New MySqlConnector.MySqlDataAdapter(cmm) : da.Fill(dadosdaserver)
                datatabela = dadosdaserver.Tables(0) : cnm.Close()
            Else
                cm.CommandText = strInstrucao : cm.Connection = cn
                cm.Parameters.AddWithValue("@cnpj", cnpj)
                cn.Open()
                Dim da As New SqlClient.SqlDataAdapter(cm) : da.Fill(dadosdaserver)
                datatabela = dadosdaserver.Tables(0) : cn.Close()
            End If
            For Each row As DataRow In datatabela.Rows
                ' When several rows share the cnpj, each assignment overwrites the previous one,
                ' so the last row returned wins; with no match vetorSaidaLogotipo stays Nothing. A
                ' NULL arquivo cannot convert to a byte array and lands in the Catch.
                vetorSaidaLogotipo = row("arquivo")
            Next

            ' With no row nothing is written, yet the existence check below still returns "1" if a
            ' file was already at destinoarquivo from before.
            If IsNothing(vetorSaidaLogotipo) = False Then
                ' UBound is the last index, one less than the length. A 301-byte blob saved by the
                ' upload methods gives 300, so exactly the original 300 file bytes are written and
                ' the padding zero is dropped.
                Dim newsvetor As Long = UBound(vetorSaidaLogotipo, 1)
                ' FileMode.Create truncates an existing file, so an earlier copy is fully replaced
                ' rather than partly overwritten.
                Dim streamdoarquivodeconfiguracao As New System.IO.FileStream(destinoarquivo, IO.FileMode.Create, IO.FileAccess.Write)
                streamdoarquivodeconfiguracao.Write(vetorSaidaLogotipo, 0, newsvetor) : streamdoarquivodeconfiguracao.Close()
            End If
            If System.IO.File.Exists(destinoarquivo) = True Then
                Return "1"
            Else
                Return "0"
            End If
        Catch ex As Exception
            seleciona = "Erro ao carregar arquivo configuração servidor... " & Mid(Err.Description, 1, 100)
            Return seleciona
        End Try
    End Function

    ''' <summary>
    ''' Deletes config.ini and rebuilds it with default values. It writes the cnpj, the encrypted
    ''' connection string and a timestamp, then the Geral, Opcoes, OpcoesTexto and Nitgen sections.
    ''' There is no Catch, so a failed delete or write throws to the caller, and "1" only means that
    ''' every write ran.
    ''' </summary>
    Public Function Restauraconfiguracoespadraodosistema(cnpjutilizador As String, caminhoapp As String, strconexaocli As String) As String
        ' caminhoapp is joined to the file name with no separator added, so it must already end
        ' with one; a folder path ending in a backslash gives that folder's config.ini.
        Dim caminhoarquivoin As String = caminhoapp & "config.ini"
        If System.IO.File.Exists(caminhoarquivoin) = True Then
            ' Deleting first means no key from the old file survives unless the defaults below
            ' write it again.
            Kill(caminhoarquivoin)
        End If
        ' The arrays have indices 0 to 200. Only 1 to 199, 1 to 30 and 1 to 131 are written below,
        ' and index 0 is never used.
        Dim opcao(200) As Boolean
        Dim opcaoint(200) As Integer
        Dim opcaotexto(200) As String
        INI.EscreveINI("CNPJUSO", "01", cnpjutilizador, caminhoarquivoin)
        ' The connection string is stored only in encrypted form through
        ' Criptografia.Crypto.Encrypt, so whatever reads STRCON back must decrypt it with the same
        ' routine and key.
        INI.EscreveINI("STRCON", "01", Criptografia.Crypto.Encrypt(strconexaocli, "CHAVE_CRIPTOGRAFIA_AQUI"), caminhoarquivoin)
        ' Day/month/year with a 24-hour clock, taken from the local time of the machine writing
        ' the file.
        INI.EscreveINI("DATA", "01", Format(Now, "dd/MM/yyyy HH:mm:ss"), caminhoarquivoin)

        opcao(1) = False
        opcao(2) = False
        opcao(3) = True
        opcao(4) = False
        opcao(5) = False
        opcao(6) = True
        opcao(7) = False
        opcao(8) = False
        opcao(9) = True
        opcao(10) = True
        opcao(11) = True
        opcao(12) = False
        opcao(13) = False
        opcao(14) = False
        opcao(15) = True
        opcao(16) = True
        opcao(17) = False
        opcao(18) = False
        opcao(19) = False
        opcao(20) = True
        opcao(21) = True
        opcao(22) = False
        opcao(23) = False
        opcao(24) = False
        opcao(25) = True
        opcao(26) = False
        opcao(27) = False
        ' Index 28 is never assigned, so its key is written with the Boolean default, False.
        opcao(29) = False
        opcao(30) = True
        opcao(31) = False
        opcao(32) = False
        opcao(33) = False
        opcao(34) = True
        opcao(35) = False
        opcao(36) = False
        opcao(37) = False
        opcao(38) = False
        opcao(39) = False
        opcao(40) = False
        opcao(41) = False
        opcao(42) = True
        opcao(43) = True
        opcao(44) = False
        opcao(45) = False
        opcao(46) = True
        opcao(47) = False
        opcao(48) = False
        opcao(49) = False
        opcao(50) = False
        opcao(51) = False
        opcao(52) = True
        opcao(53) = True
        opcao(54) = False
        opcao(55) = True
        opcao(56) = False
        opcao(57) = False
        opcao(58) = False
        opcao(59) = True
        opcao(60) = True
        opcao(61) = False
        opcao(62) = False
        opcao(63) = False
        opcao(64) = False
        opcao(65) = False
        opcao(66) = True
        opcao(67) = False
        opcao(68) = True
        opcao(69) = False
        opcao(70) = False
        opcao(71) = False
        opcao(72) = False
        opcao(73) = False
        opcao(74) = False
        opcao(75) = False
        opcao(76) = False
        opcao(77) = False
        opcao(78) = False
        opcao(79) = True
        opcao(80) = True
        opcao(81) = False
        opcao(82) = True
        opcao(83) = False
        opcao(84) = False
        opcao(85) = False
        opcao(86) = False
        opcao(87) = False
        opcao(88) = True
        opcao(89) = True
        opcao(90) = True
        opcao(91) = False
        opcao(92) = False
        opcao(93) = False
        opcao(94) = False
        opcao(95) = False
        opcao(96) = False
        opcao(97) = False
        opcao(98) = True
        opcao(99) = False
        opcao(100) = False
        opcao(101) = False
        opcao(102) = False
        opcao(103) = True
        opcao(104) = False
        opcao(105) = False
        opcao(106) = False
        opcao(107) = False
        opcao(108) = False
        opcao(109) = False
        opcao(110) = False
        opcao(111) = True
        opcao(112) = False
        opcao(113) = False
        opcao(114) = False
        opcao(115) = True
        opcao(116) = True
        opcao(117) = True
        opcao(118) = True
        opcao(119) = True
        opcao(120) = False
        opcao(121) = False
        opcao(122) = False
        opcao(123) = False
        opcao(124) = False
        opcao(125) = False
        opcao(126) = False
        opcao(127) = False
        opcao(128) = False
        opcao(129) = False
        opcao(130) = False
        opcao(131) = False
        opcao(132) = False
        opcao(133) = True
        opcao(134) = True
        opcao(135) = False
        opcao(136) = False
        opcao(137) = False
        opcao(138) = False
        opcao(139) = False
        opcao(140) = False
        opcao(141) = False
        opcao(142) = False
        opcao(143) = False
        opcao(144) = False
        opcao(145) = False
        opcao(146) = False
        opcao(147) = False
        opcao(148) = False
        opcao(149) = False
        opcao(150) = True
        opcao(151) = False
        opcao(152) = False
        opcao(153) = False
        opcao(154) = False
        opcao(155) = False
        opcao(156) = False
        opcao(157) = False
        opcao(158) = False
        opcao(159) = False
        opcao(160) = True
        opcao(161) = False
        opcao(162) = False
        opcao(163) = True
        opcao(164) = False
        opcao(165) = False
        opcao(166) = False
        opcao(167) = False
        opcao(168) = True
        opcao(169) = False
        opcao(170) = False
        opcao(171) = False
        opcao(172) = False
        opcao(173) = True
        opcao(174) = True
        opcao(175) = True
        opcao(176) = False
        opcao(177) = True
        opcao(178) = True
        opcao(179) = True
        opcao(180) = True
        opcao(181) = True
        opcao(182) = False
        opcao(183) = False
        opcao(184) = False
        opcao(185) = False
        opcao(186) = True
        opcao(187) = True
        opcao(188) = True
        opcao(189) = False
        opcao(190) = False
        opcao(191) = True
        opcao(192) = False
        opcao(193) = False
        opcao(194) = True
        opcao(195) = False
        opcao(196) = False
        opcao(197) = False
        opcao(198) = False
        opcao(199) = False

        ' Format with "0#" pads to at least two digits: index 7 becomes key "07", while 150 stays
        ' "150".
        For Indice As Integer = 1 To 199
            INI.EscreveINI("Geral", Format(Indice, "0#"), opcao(Indice), caminhoarquivoin)
        Next Indice

        ' Keys 8001 to 8016 already have four digits, so "0#" leaves them unchanged. All sixteen
        ' are set True, as is the single key 9011 below.
        For Indice As Integer = 8001 To 8016
            INI.EscreveINI("Geral", Format(Indice, "0#"), True, caminhoarquivoin)
        Next Indice
        INI.EscreveINI("Geral", "9011", True, caminhoarquivoin)

        ' Entries 1 to 30 are all assigned, so every Opcoes key gets an explicit number.
        opcaoint(1) = 0
        opcaoint(2) = 0
        opcaoint(3) = 5
        opcaoint(4) = 2
        ' A string assigned to an Integer element is converted at run time, so this stores the
        ' number 0.
        opcaoint(5) = "0"
        opcaoint(6) = 5 ' tolerancia
        opcaoint(7) = 1 ' intervalo minimo
        opcaoint(8) = 1 ' intervalo maximo
        opcaoint(9) = 5 ' tolerancia prestador
        opcaoint(10) = 0 ' qtd minima preenchimento
        opcaoint(11) = 3 ' qtdminimo preenchimento usuario
        opcaoint(12) = 0
        opcaoint(13) = 3 'SEGUNDOS P FECHAR ABERTURA FOLGA
        opcaoint(14) = 1 'qtd preenchimento observacoes assiduidade 0/1
        opcaoint(15) = 5 ' tolerancia cancelar marcacao
        opcaoint(16) = 0 ' bloquear acesso registro apos c/cancelamento
        opcaoint(17) = 0 ' dias p/bloqueia acesso a digital
        opcaoint(18) = 0 ' dias apos troca senha p/obrigar atualizacao
        opcaoint(19) = 1 ' qtd min.pr matriculados a buscar
        opcaoint(20) = 1 ' qtd max.pr matriculados a buscar
        opcaoint(21) = 1 ' qtd min.pr matriculados a buscar
        opcaoint(22) = 1 ' qtd max.pr matriculados a buscar
        opcaoint(23) = 0 ' qtd max.pr matriculados a buscar
        opcaoint(24) = 10 ' cod.cliente
        opcaoint(25) = 0 ' exige cod.pr
        opcaoint(26) = 13 ' Exibir Produtores por mes/dia
        opcaoint(27) = 1 'Exibir Resumo Notas
        opcaoint(28) = 0 'codigo cliente
        opcaoint(29) = 1 'troca senha prestador cadastro
        opcaoint(30) = 0
        ' Writes keys "01" to "30" of section Opcoes from opcaoint, in index order.
        For Indice As Integer = 1 To 30
            INI.EscreveINI("Opcoes", Format(Indice, "0#"), opcaoint(Indice), caminhoarquivoin)
        Next Indice
        ' Indices 40 and 41 are never assigned, so keys "40" and "41" are written from the array
        ' default, Nothing. Decimal values here are strings with a comma separator, such as
        ' "2,00", and readers must parse them with that convention.
        opcaotexto(1) = ""
        opcaotexto(2) = ""
        opcaotexto(3) = "0"
        opcaotexto(4) = "10" 'email "0" NFSe  "1" Ponto 'tamanho de senha
        opcaotexto(5) = "127.000.000.100" 'servidoremail
        opcaotexto(6) = "19001" 'porta
        ' Encrypted with the same routine as STRCON, as are entries 11 and 76.
        opcaotexto(7) = Criptografia.Crypto.Encrypt("1", "vakb") 'criptografia
        opcaotexto(8) = "smtp.seuservidor.com.br" 'servidoremail
        opcaotexto(9) = "seuusuario@seuservidor.com.br" 'logemail
        opcaotexto(10) = "587" 'portaemail
        opcaotexto(11) = Criptografia.Crypto.Encrypt("123", "CHAVE_CRIPTOGRAFIA") 'senhaemail
        opcaotexto(12) = "C:\Propostas" 'caminho_propostas
        opcaotexto(13) = "Caro(a) Sr(a) " 'corpoemailproposta
        opcaotexto(14) = "Segue EM ANEXO Proposta/Orçamento. Para visualizar utilize seu editor de texto padrão." 'corpoemailproposta02
        opcaotexto(15) = "Qualquer dúvida estaremos a disposição." 'corpoemailproposta03
        opcaotexto(16) = "Caro(a) Sr(a) " 'corpoemailcontrato
        opcaotexto(17) = "Segue EM ANEXO Contrato para análise e aprovação. Para visualizar utilize seu editor de texto padrão." 'corpoemailcontrato02
        opcaotexto(18) = "RESPONDA A ESTE E-MAIL! Após Concordar com o Contrato, o mesmo será enviado devidamente assinado."
        opcaotexto(19) = "0000" 'caracteresiniciais_codigo
        opcaotexto(20) = "" 'caracteresiniciais_proposta
        opcaotexto(21) = "" 'caracteresiniciais_contrato
        opcaotexto(22) = "2,00" 'acrescimo_plataforma
        opcaotexto(23) = "0,65" 'acrescimo_fto
        opcaotexto(24) = "3,00" 'acrescimo_nfse
        opcaotexto(25) = "11,00" 'Hectares Talhão Folha('2,7 Folha GPS
        opcaotexto(26) = "1,50" 'Percentual Tabela de Terceiros***
        opcaotexto(27) = "1,00" 'Percentua Vezes Salário Mínimo p/ Cod. Trabalhador
        opcaotexto(28) = "0,00" 'Percentual acima do Salário Mínimo para Cod. Trabalhador Cadastrado
        opcaotexto(29) = "" 'Versão do Sistema GPS
        opcaotexto(30) = "" 'Link do Arquivo ZIP do Update
        'Parâmetros NFS-e
        opcaotexto(31) = "MATRIZ" 'Diservnomebaserazaofilial
        opcaotexto(32) = "Prefeitura Municipal de..." 'Sistemascorempresa
        opcaotexto(33) = "Secretaria Municipal de Fazenda" 'Razao Social / Nome
        opcaotexto(34) = "-" 'Nome Fantasia
        opcaotexto(35) = "Informe seu e-mail para receber automaticamente a NOTA FISCAL ELETRÔNICA no momento em que a mesma for gerada."
        opcaotexto(36) = "(11) 5555-0100"
        opcaotexto(37) = "" 'CNAE
        opcaotexto(38) = "25" 'Percentual raio de Entrada Defasado (em minutos)
        opcaotexto(39) = "23:59" 'Hora final entrada Defasado
        opcaotexto(42) = "http://www1.webiss.com.br/rjnovafriburgo" 'http://www1.webiss.com.br/rjnovafriburgo/detalhar entrda nota prefeitura
        opcaotexto(43) = "Caro(a) Sr(a)." 'Dados Email do Corpo
        opcaotexto(44) = "Segue EM ANEXO Boleto Bancário conforme dados abaixo." 'Dados Email do Corpo
        opcaotexto(45) = "Favor entrar em contato em caso de dúvidas." 'Dados Email do Corpo
        opcaotexto(46) = "C:\Caixa\CobCaixa\Retorno\" 'Pasta de Arquivos Retorno

        opcaotexto(47) = "" 'Andress / Bairro
        opcaotexto(48) = "" 'Cidade / Estado / CEP
        opcaotexto(49) = "" 'CNPJ / Inscrição Municipal
        opcaotexto(50) = "15" 'DropDown de Intervalo do Draw
        opcaotexto(51) = "0,59" 'Valor foto avulsa
        opcaotexto(52) = "0,00" 'Percentual acima do Salário Mínimo para Cod. Trabalhador Cadastrado
        opcaotexto(53) = "0,00" 'Percentual acima do Salário Mínimo para Cod. Trabalhador Cadastrado
        opcaotexto(54) = "0,00" 'Percentual acima do Salário Mínimo para Cod. Trabalhador Cadastrado


        opcaotexto(55) = "Dinheiro - 01" 'Texto de Pagamento Meio

        opcaotexto(56) = "100" 'valor automatico venda minimo
        opcaotexto(57) = "50" 'valor automatico venda semana minimo

        opcaotexto(58) = "33:00" 'Hora 29°dia,Mês
        opcaotexto(59) = "COM3" 'Porta Com Tag
        opcaotexto(60) = "C:\VeltrixApps\localizado.wav" 'Porta Com Tag

        opcaotexto(61) = "15" 'Porta Com Tag
        opcaotexto(62) = "20" 'Tolerancia Flexível
        opcaotexto(63) = "22:00" 'Horário Máximo Para Atraso
        opcaotexto(64) = "05:00" 'Horário Máximo Adiantamento
        opcaotexto(65) = "00:00" 'Horário Iniciará Encerramento

        opcaotexto(66) = "5" 'Tolerancia Marcacoes Turno
        opcaotexto(67) = "50" 'Tempo Mínimo para Conferência
        opcaotexto(68) = "05:30" 'Hora mínima Intervalo Jovem
        opcaotexto(69) = "12:31" 'Hora Máxima Intervalo Jovem
        opcaotexto(70) = "17:31" 'Hora Máxima Intervalo Jovem Folga

        opcaotexto(71) = "12:30" 'Início Almoço Diretor
        opcaotexto(72) = "17:30" 'Início Almoço Diretor Folga
        opcaotexto(73) = "23:30" 'Início Almoço Diretor Folga

        opcaotexto(74) = "" 'Meio Pagamento Padrao Contas Recebidas
        opcaotexto(75) = "Dinheiro - 1" 'Descritor Opção Meio Pagamento Padrão Contas
        opcaotexto(76) = Criptografia.Crypto.Encrypt("123", "vakb") 'senha padrao funcionarios
        opcaotexto(77) = "0" 'Parametro IP Servidor GPS
        opcaotexto(78) = ""
        opcaotexto(79) = "4.00"
        opcaotexto(80) = "" 'Valor Manutenção
        opcaotexto(81) = "" 'Webservice Assinatura Nota Prefeitura
        opcaotexto(82) = "" 'Endereço Esta
        opcaotexto(83) = "C:\CAIXA\COBCAIXA\CAIXA.BAT" 'Comando Ativar Cobcaixa
        opcaotexto(84) = "" 'Ativação
        opcaotexto(85) = "" 'Ativação
        opcaotexto(86) = "0001" 'Agencia
        opcaotexto(87) = "00" 'Conta
        opcaotexto(88) = "" 'download diario ENCOMENDAS
        opcaotexto(89) = "" 'endereço padrão de buscaap
        opcaotexto(90) = "50"
        opcaotexto(91) = "" 'url parâmetros
        opcaotexto(92) = "rep" 'Usuário bd firebird
        opcaotexto(93) = "123456" 'senhbs bd firebird
        opcaotexto(94) = "00" 'DC - simples / regime trib Nfe Prefeitura
        opcaotexto(95) = "6 – ME EPP – Simples Nacional" 'DC - simples / regime trib Nfe Prefeitura
        opcaotexto(96) = "" 'SerieNota
        opcaotexto(97) = "15" 'Exibir Diografias Quantas empresas
        opcaotexto(98) = ""
        opcaotexto(99) = "5,90" 'Valor Foto Diografia Cobrança
        opcaotexto(100) = "JUST."
        opcaotexto(101) = "" 'Valor Empresa Sicoob
        opcaotexto(102) = "" 'Valor Percentual Empresa Sicoob
        opcaotexto(103) = "06:30" 'horario inicializar dia Aplicativo Cobcaixa Windows
        opcaotexto(104) = "15" 'Tempo 1ªverificação Dia Cobcaixa
        opcaotexto(105) = "08:30" 'final(parar) Dia Cobcaixa
        opcaotexto(106) = "05" 'Tempo Dia Cobcaixa
        opcaotexto(107) = "31" 'Tempo Dia Cobcaixa
        opcaotexto(108) = "05" 'Tempo Equanto Cobcaixa Ativo
        opcaotexto(109) = "11:00" 'Horario inicilizado tarde cobcaixa windows
        opcaotexto(110) = "90" 'Tempo 1ªverificação tarde
        opcaotexto(111) = "09:10" 'finalizado tarde cobcaixa
        opcaotexto(112) = "COM4"
        opcaotexto(113) = "MATRÍCULA" 'Descricao Extrato Matrícula
        opcaotexto(114) = "00:15" 'Hora Máxima Marcação Repetida
        opcaotexto(115) = "06:00" 'Hora Inicio Jornada novo Dia
        opcaotexto(116) = "18:00" 'Hora inicio Fim Jornada novo Dia
        opcaotexto(117) = "12:00" 'Hora inicio Inicio Almoço
        opcaotexto(118) = "13:30" 'Hora inicio Retorno Almoço
        opcaotexto(119) = "11:30" 'Hora Maxima Retorno Almoço
        opcaotexto(120) = "Todas as Empresas Cadastradas - 0"
        opcaotexto(121) = "100"
        opcaotexto(122) = " "
        opcaotexto(123) = "C:\Caixa\CobCaixa\Remessa\" 'Pasta de Arquivos Remessa
        opcaotexto(124) = "" 'Link Download Update
        opcaotexto(125) = "C:\Caixa\Cobranca\seguranc\" 'Pasta Arquivos segurança
        opcaotexto(126) = "18:00" 'Monitoramento Operador Pausado
        opcaotexto(127) = "C:\VeltrixApps\atendimento.wav" 'Monitoramento Operador Pausado Audio
        opcaotexto(128) = ""
        opcaotexto(129) = ""
        opcaotexto(130) = "50" 'Monitoramento Operador Pausado Audio
        opcaotexto(131) = "100"
        ' Writes keys "01" to "131" of OpcoesTexto, in index order.
        For Indice As Integer = 1 To 131
            INI.EscreveINI("OpcoesTexto", Format(Indice, "0#"), opcaotexto(Indice), caminhoarquivoin)
        Next Indice


        ' parametros nitgen
        INI.EscreveINI("Nitgen", Format("01", ""), "8", caminhoarquivoin)
        ' Format with an empty format string returns the text unchanged, so the keys written here
        ' and on the line above are "01" and "02".
        INI.EscreveINI("Nitgen", Format("02", ""), "8", caminhoarquivoin)
        ' Retornacaminholocalpadrao reads this caminho key to pick its working folder.
        INI.EscreveINI("Nitgen", "caminho", "C:\VeltrixApps\", caminhoarquivoin)
        INI.EscreveINI("Nitgen", "reinicio", "20", caminhoarquivoin)

        Return "1"
    End Function

    ''' <summary>
    ''' Writes one key through INI.EscreveINI into caminhoapp's config.ini and returns its result.
    ''' caminhoapp must end with a path separator, since the file name is appended directly.
    ''' </summary>
    Public Function Escreve_INI(chave As String, Item As String, valor As String, caminhoapp As String) As Boolean
        Dim caminhoarquivoin As String = caminhoapp & "config.ini"
        Return INI.EscreveINI(chave, Item, valor, caminhoarquivoin)
    End Function

    ''' <summary>
    ''' Reads one key from caminhoapp's config.ini under the same path rule as Escreve_INI,
    ''' returning whatever INI.LerINI gives.
    ''' </summary>
    Public Function Ler_INI(chave As String, Item As String, caminhoapp As String) As String
        Dim caminhoarquivoin As String = caminhoapp & "config.ini"
        Return INI.LerINI(chave, Item, caminhoarquivoin)

    End Function

    ''' <summary>
    ''' This method and the ones below hand nomearquivo straight to INI without joining config.ini
    ''' to it, unlike Escreve_INI and Ler_INI.
    ''' </summary>
    Public Function Retorna_opcao_padrao(numerochave As String, nomearquivo As String) As Boolean
        Return INI.retornaopcaopadrao(numerochave, nomearquivo)
    End Function
    Public Function Retorna_opcaotexto_padrao(numerochave As String, nomearquivo As String) As String
        Return INI.retornaopcaotextopadrao(numerochave, nomearquivo)
    End Function
    Public Function Gravar_opcao_padrao(numerochave As String, valor As Boolean, nomearquivo As String) As Boolean
        Return INI.gravaropcaopadrao(numerochave, valor, nomearquivo)
    End Function
    Public Function Retorna_opcaoint_padrao(numerochave As String, nomearquivo As String) As Integer
        Return INI.retornaopcaointpadrao(numerochave, nomearquivo)
    End Function

    Public Function Gravar_opcaotexto_padrao(numerochave As String, valor As String, nomearquivo As String) As String
        Return INI.gravaropcaotextopadrao(numerochave, valor, nomearquivo)
    End Function
    ''' <summary>
    ''' valor is text here, although the matching reader, Retorna_opcaoint_padrao, returns an
    ''' Integer.
    ''' </summary>
    Public Function Gravar_opcaoint_padrao(numerochave As String, valor As String, nomearquivo As String) As String
        Return INI.gravaropcaointpadrao(numerochave, valor, nomearquivo)
    End Function

    ''' <summary>
    ''' Picks the working folder: the Nitgen caminho key from the config.ini beside the executable,
    ''' or a fixed folder when that key is blank. The folder is created if it is missing, and the
    ''' executable path is returned only when the folder still does not exist afterwards. For
    ''' example, an empty key and no such folder on disk lead to CreateDirectory, after which the
    ''' fixed folder is returned.
    ''' </summary>
    Public Function Retornacaminholocalpadrao(caminhoexecutavel As String) As String
        Dim caminhoarquivoin As String = caminhoexecutavel & "config.ini"
        Dim caminhopadrao As String = INI.LerINI("Nitgen", "caminho", caminhoarquivoin)
        ' A blank or whitespace-only value counts as missing.
        If caminhopadrao.Trim = "" Then
            caminhopadrao = "C:\VeltrixApps"
        End If
        ' CreateDirectory throws on failure rather than returning, and nothing here catches it, so
        ' that error goes to the caller.
        If System.IO.Directory.Exists(caminhopadrao) = False Then
            System.IO.Directory.CreateDirectory(caminhopadrao)
        End If
        If System.IO.Directory.Exists(caminhopadrao) = False Then
            Return caminhoexecutavel
        Else
            Return caminhopadrao
        End If
    End Function


    ''' <summary>
    ''' Carries one parametros row in the ten-column layout used by GravarparametroLocal and
    ''' AlteraparametroLocal. Its field order matches both the positional INSERT and the order in
    ''' which RetornaParametrosLocal returns values.
    ''' </summary>
    Public Class parametrosObj
        Public codigo As Integer = 0
        Public texto01 As String = String.Empty
        Public texto02 As String = String.Empty
        Public texto03 As String = String.Empty
        Public texto04 As String = String.Empty

        Public texto05 As String = String.Empty
        Public texto06 As String = String.Empty
        Public memo01 As String = String.Empty
        Public memo02 As String = String.Empty
        Public memo03 As String = String.Empty

    End Class
    ''' <summary>
    ''' Reads one parametros row by code and returns its linkupdate column, or its versao column
    ''' when retornaversao is True. No row and any error both give an empty string, so an empty
    ''' result does not say which one happened. This and the other server methods assume a
    ''' parametros layout with linkupdate and versao columns, not the ten columns used by the Local
    ''' methods.
    ''' </summary>
    Public Function RetornaParametrosServidor(strConexao As String, parametro As Integer, retornaversao As Boolean) As String
        Dim seleciona As String
        Dim datatabela As New DataTable : Dim dadosdaserver As New DataSet
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)
        Try

            ' parametro is an Integer, so only its digits and a possible minus sign reach the SQL
            ' text; for example, 3 yields codigo ='3'.
            strInstrucao = "SELECT * FROM parametros where codigo ='" & parametro & "'"

            If BaseMySQLclienteuso = True Then
                cmm.CommandText = strInstrucao : cmm.Connection = cnm
                cnm.Open()
                Dim da As New MySqlConnector.MySqlDataAdapter(cmm) : da.Fill(dadosdaserver) : datatabela = dadosdaserver.Tables(0) : cnm.Close()
            Else
                cm.CommandText = strInstrucao : cm.Connection = cn
                cn.Open()
                Dim da As New SqlClient.SqlDataAdapter(cm) : da.Fill(dadosdaserver) : datatabela = dadosdaserver.Tables(0) : cn.Close()
            End If

            If datatabela.Rows.Count = 0 Then
                Return ""
            End If
            ' Returns from inside the first iteration, so any further rows with the same code are
            ' ignored.
            For Each row As DataRow In datatabela.Rows
                If retornaversao = False Then
                    Return row("linkupdate").ToString
                Else
                    Return row("versao").ToString
                End If
            Next
            Return ""
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Returns parametros rows flattened into one list of ten strings per row, in parametrosObj
    ''' field order; an empty codigoparametro selects every row. tipobasedados "2" picks
    ''' MySqlConnector and any other value picks SqlClient, without consulting BaseMySQLclienteuso.
    ''' For example, two rows give 20 items, and item 10 is the second row's codigo.
    ''' </summary>
    Public Function RetornaParametrosLocal(codigoparametro As String, tipobasedados As String, strConexao As String) As List(Of String)
        Dim seleciona As String
        Dim datatabela As New DataTable : Dim dadosdaserver As New DataSet
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)
        Dim retornar As New List(Of String)
        Try
            If codigoparametro <> "" Then
                strInstrucao = "SELECT * FROM parametros where codigo = @codigo"
                ' The parameter is added to both commands because the provider is only chosen
                ' below; only the chosen command is executed.
                cmm.Parameters.AddWithValue("@codigo", codigoparametro)
                cm.Parameters.AddWithValue("@codigo", codigoparametro)
            Else
                strInstrucao = "SELECT * FROM parametros"
            End If

            If tipobasedados = "2" Then
                cmm.CommandText = strInstrucao : cmm.Connection = cnm
                cnm.Open()
                Dim da As New MySqlConnector.MySqlDataAdapter(cmm) : da.Fill(dadosdaserver) : datatabela = dadosdaserver.Tables(0) : cnm.Close()
            Else
                cm.CommandText = strInstrucao : cm.Connection = cn
                cn.Open()
                Dim da As New SqlClient.SqlDataAdapter(cm) : da.Fill(dadosdaserver) : datatabela = dadosdaserver.Tables(0) : cn.Close()
            End If

            ' No rows gives an empty list, which is how a missing code differs from a failure.
            If datatabela.Rows.Count = 0 Then
                Return retornar
            End If
            For Each row As DataRow In datatabela.Rows
                retornar.Add(row("codigo").ToString) : retornar.Add(row("texto01").ToString)
                retornar.Add(row("texto02").ToString) : retornar.Add(row("texto03").ToString)
                retornar.Add(row("texto04").ToString)
                retornar.Add(row("texto05").ToString)
                retornar.Add(row("texto06").ToString) : retornar.Add(row("memo01").ToString)
                retornar.Add(row("memo02").ToString) : retornar.Add(row("memo03").ToString)
            Next
            Return retornar
        Catch ex As Exception
            ' On failure, one item starting with "ERRO" is appended after whatever was already
            ' added. A failure part way through the rows therefore leaves a list whose length is
            ' not a multiple of ten, and the error shows only in the last item.
            retornar.Add("ERRO" & Err.Description)
            Return retornar
        End Try
    End Function

    ''' <summary>
    ''' Inserts a parametros row from a parametrosObj. tipobase 2 selects MySqlConnector, since the
    ''' Integer is compared with "2" after conversion, and anything else selects SqlClient. Returns
    ''' "1" or an error string; whether a duplicate codigo fails depends on the table's constraints.
    ''' </summary>
    Public Function GravarparametroLocal(parametros As parametrosObj, tipobase As Integer, strConexao As String) As String
        Dim strSavefile As String
        Try
            Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
            Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)
            ' No column list, so the table must hold exactly these ten columns in this order.
            strInstrucao = "INSERT INTO parametros VALUES(@codigo,  @texto01, @texto02 , @texto03,    @texto04, @texto05 ,   @texto06,@memo01,  @memo02, @memo03 )"
            If tipobase = "2" Then
                cmm.CommandText = strInstrucao : cmm.Connection = cnm

                cmm.Parameters.AddWithValue("@codigo", parametros.codigo)
                cmm.Parameters.AddWithValue("@texto01", parametros.texto01)
                cmm.Parameters.AddWithValue("@texto02", parametros.texto02)
                cmm.Parameters.AddWithValue("@texto03", parametros.texto03)
                cmm.Parameters.AddWithValue("@texto04", parametros.texto04)
                cmm.Parameters.AddWithValue("@texto05", parametros.texto05)
                cmm.Parameters.AddWithValue("@texto06", parametros.texto06)
                cmm.Parameters.AddWithValue("@memo01", parametros.memo01)
                cmm.Parameters.AddWithValue("@memo02", parametros.memo02)
                cmm.Parameters.AddWithValue("@memo03", parametros.memo03)
                cnm.Open()
                cmm.ExecuteNonQuery()
                cnm.Close()
                Return "1"
            Else
                cm.CommandText = strInstrucao : cm.Connection = cn

                cm.Parameters.AddWithValue("@codigo", parametros.codigo)
                cm.Parameters.AddWithValue("@texto01", parametros.texto01)
                cm.Parameters.AddWithValue("@texto02", parametros.texto02)
                cm.Parameters.AddWithValue("@texto03", parametros.texto03)
                cm.Parameters.AddWithValue("@texto04", parametros.texto04)
                cm.Parameters.AddWithValue("@texto05", parametros.texto05)
                cm.Parameters.AddWithValue("@texto06", parametros.texto06)
                cm.Parameters.AddWithValue("@memo01", parametros.memo01)
                cm.Parameters.AddWithValue("@memo02", parametros.memo02)
                cm.Parameters.AddWithValue("@memo03", parametros.memo03)

                ' The inner Finally disposes the SqlClient connection whether the insert succeeds
                ' or throws; a throw still reaches the outer Catch afterwards.
                Try
                    cn.Open() : cm.ExecuteNonQuery() : cn.Close() : Return "1"
                Finally
                    cn.Dispose()
                End Try
            End If
        Catch ex As Exception
            strSavefile = "Erro ao Gravar Parâmetros... " & Mid(Err.Description, 1, 100)
            Return strSavefile
        End Try
    End Function
    ''' <summary>
    ''' Updates every text and memo column of the row whose codigo matches. The function is declared
    ''' As String, so the Boolean results come back as "True" or "False" rather than "1". "True"
    ''' also covers an update that matched no row.
    ''' </summary>
    Public Function AlteraparametroLocal(parametros As parametrosObj, tipobase As Integer, strConexao As String) As String
        Try
            Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
            Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)

            ' codigo only selects the row and is never changed by this statement.
            strInstrucao = "UPDATE parametros SET texto01 = @texto01 , texto02 = @texto02 , texto03 = @texto03,  texto04 = @texto04, texto05 = @texto05 ,  texto06 = @texto06 ,memo01 = @memo01, memo02 = @memo02 , memo03 = @memo03 Where codigo = @codigo"

            If tipobase = "2" Then
                cmm.CommandText = strInstrucao : cmm.Connection = cnm

                cmm.Parameters.AddWithValue("@codigo", parametros.codigo)
                cmm.Parameters.AddWithValue("@texto01", parametros.texto01)
                cmm.Parameters.AddWithValue("@texto02", parametros.texto02)
                cmm.Parameters.AddWithValue("@texto03", parametros.texto03)
                cmm.Parameters.AddWithValue("@texto04", parametros.texto04)
                cmm.Parameters.AddWithValue("@texto05", parametros.texto05)
                cmm.Parameters.AddWithValue("@texto06", parametros.texto06)
                cmm.Parameters.AddWithValue("@memo01", parametros.memo01)
                cmm.Parameters.AddWithValue("@memo02", parametros.memo02)
                cmm.Parameters.AddWithValue("@memo03", parametros.memo03)
                cnm.Open()
                cmm.ExecuteNonQuery()
                cnm.Close()
                Return True
            Else
                cm.CommandText = strInstrucao : cm.Connection = cn

                cm.Parameters.AddWithValue("@codigo", parametros.codigo)
                cm.Parameters.AddWithValue("@texto01", parametros.texto01)
                cm.Parameters.AddWithValue("@texto02", parametros.texto02)
                cm.Parameters.AddWithValue("@texto03", parametros.texto03)
                cm.Parameters.AddWithValue("@texto04", parametros.texto04)
                cm.Parameters.AddWithValue("@texto05", parametros.texto05)
                cm.Parameters.AddWithValue("@texto06", parametros.texto06)
                cm.Parameters.AddWithValue("@memo01", parametros.memo01)
                cm.Parameters.AddWithValue("@memo02", parametros.memo02)
                cm.Parameters.AddWithValue("@memo03", parametros.memo03)

                cn.Open() : cm.ExecuteNonQuery() : cn.Close()
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' There is no Catch, so connection or SQL errors throw to the caller. True is returned even when
    ''' no row had that code.
    ''' </summary>
    Public Function Excluirparametroslocal(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)
        strInstrucao = "DELETE FROM parametros WHERE codigo = @codigo"
        ' tipobase 2 selects MySqlConnector, and any other value selects SqlClient.
        If tipobase = "2" Then
            cmm.CommandText = strInstrucao : cmm.Connection = cnm
            cmm.Parameters.AddWithValue("@codigo", codigo)
            cnm.Open()
            cmm.ExecuteNonQuery() : cnm.Close()
            Return True
        Else
            cm.CommandText = strInstrucao : cm.Connection = cn
            cm.Parameters.AddWithValue("@codigo", codigo)
            ' Try/Finally without a Catch: the connection is disposed, and then any exception
            ' still propagates to the caller.
            Try
                cn.Open()
                cm.ExecuteNonQuery() : cn.Close()
            Finally
                cn.Dispose()
            End Try
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sets linkupdate and versao on the parametros row with the given code, always through
    ''' MySqlConnector whatever BaseMySQLclienteuso says. Returns "1" even when no row matched, or
    ''' an error string.
    ''' </summary>
    Public Function AlterarparametroServidor(versao As String, linkupdate As String, codigoparametros As String, strConexao As String) As String
        Dim strSavefile As String
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)

        Try
            strInstrucao = "UPDATE parametros SET linkupdate = @linkupdate, versao = @versao Where codigo = @codigo"
            cmm.CommandText = strInstrucao : cmm.Connection = cnm

            cmm.Parameters.AddWithValue("@linkupdate", linkupdate)
            cmm.Parameters.AddWithValue("@versao", versao)
            cmm.Parameters.AddWithValue("@codigo", codigoparametros)

            cnm.Open()
            cmm.ExecuteNonQuery() : cnm.Close()
            Return "1"
        Catch ex As Exception
            strSavefile = "Erro ao Alterar Parâmetros no Servidor... " & Mid(Err.Description, 1, 100)
            Return strSavefile
        End Try
    End Function
    ''' <summary>
    ''' Declared As Boolean, so the "1" and "0" below convert to True and False. The Catch also
    ''' returns False, so False means either that no row exists or that the query failed. The
    ''' provider follows BaseMySQLclienteuso.
    ''' </summary>
    Public Function Verificaseparametroexiste(codigoparfametro As String, strConexao As String) As Boolean
        Dim seleciona As String
        Dim datatabela As New DataTable : Dim dadosdaserver As New DataSet
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)
        Try

            strInstrucao = "SELECT codigo FROM parametros where codigo = @codigo"

            If BaseMySQLclienteuso = True Then
                cmm.CommandText = strInstrucao : cmm.Connection = cnm
                cmm.Parameters.AddWithValue("@codigo", codigoparfametro)
                cnm.Open() : Dim da As New MySqlConnector.MySqlDataAdapter(cmm) : da.Fill(dadosdaserver) : datatabela = dadosdaserver.Tables(0) : cnm.Close()
            Else
                cm.CommandText = strInstrucao : cm.Connection = cn
                cm.Parameters.AddWithValue("@codigo", codigoparfametro)
                cn.Open() : Dim da As New SqlClient.SqlDataAdapter(cm) : da.Fill(dadosdaserver) : datatabela = dadosdaserver.Tables(0) : cn.Close()
            End If

            If datatabela.Rows.Count > 0 Then
                Return "1"
            Else
                Return "0"
            End If
        Catch ex As Exception
            seleciona = "Erro ao Verificar se Parametro existe... " & Mid(Err.Description, 1, 100)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts a row holding codigo, linkupdate and versao positionally, always through
    ''' MySqlConnector. The table must have exactly those three columns in that order. Returns "1"
    ''' or an error string.
    ''' </summary>
    Public Function Gravarparametro(versao As String, linkupdate As String, codigoparametros As String, strConexao As String) As String
        Dim strSavefile As String
        Dim cn As New SqlClient.SqlConnection(strConexao) : Dim cm As New SqlClient.SqlCommand(strInstrucao, cn)
        Dim cnm As New MySqlConnector.MySqlConnection(strConexao) : Dim cmm As New MySqlConnector.MySqlCommand(strInstrucao, cnm)
        Try
            strInstrucao = "INSERT INTO parametros VALUES(@codigo , @linkupdate, @versao )"
            cmm.CommandText = strInstrucao : cmm.Connection = cnm

            cmm.Parameters.AddWithValue("@codigo", codigoparametros)
            cmm.Parameters.AddWithValue("@linkupdate", linkupdate)
            cmm.Parameters.AddWithValue("@versao", versao)

            cnm.Open() : cmm.ExecuteNonQuery() : cnm.Close()
            Return "1"
        Catch ex As Exception
            strSavefile = "Erro ao Gravar Parâmetros no Servidor... " & Mid(Err.Description, 1, 100)
            Return strSavefile
        End Try
    End Function

    ''' <summary>
    ''' Maps a product code, given as text, to a display name. Matching is exact string comparison,
    ''' so "01" or " 1" do not match "1". Codes without a case, such as "9" or "13", fall to the
    ''' generic name with the code appended after a dash.
    ''' </summary>
    Public Function RetornanomeSoftware(codigoservico As String) As String
        Dim serviconome As String = ""
        Select Case codigoservico
            Case "1"
                serviconome = "Veltrix Apps"
            Case "2"
                serviconome = "Ponto Digital.net"
            Case "3"
                serviconome = "Ponto Digital GPS"
            Case "4"
                serviconome = "Ponto Digital.net + Folha"
            Case "5"
                serviconome = "Ponto Digital.net + Folha + Ponto GPS"
            Case "6"
                serviconome = "Nota na Nuvem"
            Case "7"
                serviconome = "Veltrix Club"
            Case "8"
                serviconome = "Nota na Nuvem (Oficinas)"
            Case "10"
                serviconome = "Nota na Nuvem + Ponto Digital.net"
            Case "11"
                serviconome = "Nota na Nuvem + Veltrix Club"
            Case "12"
                serviconome = "Veltrix Club + Ponto Digital.net"
            Case "14"
                serviconome = "Nota na Nuvem + Veltrix Club + Ponto Digital.net"
            Case "15"
                serviconome = "Dr.Veltrix"
            Case "16"
                serviconome = "PublicyCaixa"
            Case "17"
                serviconome = "Ponto Digital WEB"
            Case "18"
                serviconome = "Ponto Digital.net + Ponto Digital WEB"
            Case "19"
                serviconome = "Veltrix Club + Veltrix Club Web"
            Case "20"
                serviconome = "Ponto Digital.Net + Plataforma WEB + Ponto GPS"
            Case "26"
                serviconome = "Casa do Emprego"
            Case "27"
                serviconome = "Agenda Online"
            Case "28"
                serviconome = "Ponto Digital X"
            Case "32"
                serviconome = "Apoio GPS"
            Case Else
                serviconome = "Aplicativos Veltrix - " & codigoservico
        End Select
        Return serviconome
    End Function



End Class
