' Reads and writes rows of the funcionarios table on either a MySQL server, through
' MySqlConnector, or SQL Server, through SqlClient, and each call picks one from its tipobase
' argument, where 2 means MySQL. Every method writes its SQL into the shared strInstrucao field,
' creates both a SqlCommand and a MySqlCommand, binds any named parameters on the one it uses, and
' opens a new connection for that single statement. The nested funcionariosObj carries one
' record's 68 values into the INSERT and UPDATE methods. The read methods return rows as flat
' string lists in one fixed 68-item order, with the flag columns turned into "1" or "0". Most
' failures come back as values rather than exceptions: "1" or "ERRO: …" strings, -1 counts, lists
' that begin with "ERRO" or "NAOENCONTRADO", or Nothing, so callers must check the shape of what
' comes back.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySqlConnector


Public Class Dadosfuncionarios
    ''' <summary>
    ''' Holds the SQL text of the statement the current call is building, and every method
    ''' overwrites it before running anything. Between calls it holds only the last statement built.
    ''' Each method creates its commands at the top, while this field still has its old text, so the
    ''' new statement reaches them only through CommandText. That is why every branch assigns
    ''' CommandText again before executing.
    ''' </summary>
    Public strInstrucao As String


    ''' <summary>
    ''' Starts the shared statement text empty, so the commands built by the first call on a new
    ''' instance have no text until their CommandText is assigned.
    ''' </summary>
    Sub New()
        strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Carries one funcionarios row, with one public field per column. Atualizarfuncionarios and
    ''' Gravarfuncionarios bind each field to the parameter of the same name, so a field added here
    ''' also needs a parameter and a placeholder in both statements. Dates, times, salario and the
    ''' percentual fields are strings and go to the database as text. The flags are Booleans, and
    ''' codigo, preassinalado and tiposalario are Integers.
    ''' </summary>
    Public Class funcionariosObj
        ''' <summary>
        ''' Key used in the WHERE of the update and as the first value of the insert; it is 0 until
        ''' the caller sets it. The single-field update methods fill it from a string argument,
        ''' which VB converts to Integer.
        ''' </summary>
        Public codigo As Integer = 0
        ''' <summary>
        ''' Sent as a string parameter like the other date fields, so whether a given text is
        ''' accepted depends on the column type on each server.
        ''' </summary>
        Public datacadastro As String = String.Empty
        Public barras As String = String.Empty
        Public nome As String = String.Empty
        Public cpf As String = String.Empty
        Public rg As String = String.Empty
        Public cargo As String = String.Empty
        Public setor As String = String.Empty
        Public nascimento As String = String.Empty
        Public ctps As String = String.Empty
        ''' <summary>
        ''' Starts True, so a new object is written as active unless the caller clears it.
        ''' </summary>
        Public ativo As Boolean = True
        Public cep As String = String.Empty
        Public estado As String = String.Empty
        Public logradouro As String = String.Empty
        Public numero As String = String.Empty
        Public complemento As String = String.Empty
        Public bairro As String = String.Empty
        Public municipio As String = String.Empty
        Public codmunicipio As String = String.Empty
        Public banco As String = String.Empty
        Public codigobanco As String = String.Empty
        Public agencia As String = String.Empty
        Public conta As String = String.Empty
        Public operacao As String = String.Empty
        ''' <summary>
        ''' Text as well, bound as a string parameter, so any numeric conversion is left to the
        ''' database column.
        ''' </summary>
        Public salario As String = String.Empty
        ''' <summary>
        ''' Starts True like ativo, so a new object is saved with this flag set unless the caller
        ''' sets it to False first.
        ''' </summary>
        Public demitido As Boolean = True
        Public datademitido As String = String.Empty
        Public PIS As String = String.Empty
        Public PASEP As String = String.Empty
        Public conjuge As String = String.Empty
        Public nascimento2 As String = String.Empty
        Public filhos As String = String.Empty
        Public nomefilho As String = String.Empty
        Public telefone As String = String.Empty
        Public celular As String = String.Empty
        Public email As String = String.Empty
        Public email2 As String = String.Empty
        ''' <summary>
        ''' First of four numbered groups, each made of a flag and matching inicio and fim strings.
        ''' percentual01 to percentual04 use the same numbering, and the read methods return the
        ''' groups in slot order.
        ''' </summary>
        Public he01 As Boolean = False
        Public iniciohe01 As String = String.Empty
        Public fimhe01 As String = String.Empty
        Public he02 As Boolean = False
        Public iniciohe02 As String = String.Empty
        Public fimhe02 As String = String.Empty
        Public he03 As Boolean = False
        Public iniciohe03 As String = String.Empty
        Public fimhe03 As String = String.Empty
        Public he04 As Boolean = False
        Public iniciohe04 As String = String.Empty
        Public fimhe04 As String = String.Empty
        Public percentual01 As String = String.Empty
        Public percentual02 As String = String.Empty
        Public percentual03 As String = String.Empty
        Public percentual04 As String = String.Empty
        Public codexterno As String = String.Empty
        Public afastado As Boolean = False
        Public dataafastado As String = String.Empty
        Public motivoafastado As String = String.Empty
        Public codempresa As String = String.Empty
        Public cargahoraria As String = String.Empty
        ''' <summary>
        ''' Has no initialiser, so it starts at 0 like codigo.
        ''' </summary>
        Public preassinalado As Integer
        Public vale As Boolean = False
        Public folga As String = String.Empty
        Public periculosidade As String = String.Empty
        Public insalubridade As String = String.Empty
        ''' <summary>
        ''' Integer, unlike salario; the read methods return it as its text.
        ''' </summary>
        Public tiposalario As Integer = 0
        Public jornada As String = String.Empty
        Public obs As String = String.Empty
        ''' <summary>
        ''' AlteraimpressaoDigitalFuncionario rewrites just this column.
        ''' RetornalistaimpressoesativasFuncionarios returns it paired with codigo and skips rows
        ''' where it is blank.
        ''' </summary>
        Public impressaodigital As String = String.Empty

    End Class


    ''' <summary>
    ''' Overwrites every column of the row whose codigo matches funcionarios.codigo with the
    ''' object's values, on MySQL when tipobase is 2 and on SQL Server otherwise. It returns "1"
    ''' whenever the statement runs without an exception, even when no row had that codigo, because
    ''' the row count from ExecuteNonQuery is not read. Any exception becomes "ERRO: Atualizando
    ''' Cliente: " plus at most 100 characters of the error text. The Finally closes both
    ''' connections whichever branch ran.
    ''' </summary>
    Public Function Atualizarfuncionarios(funcionarios As funcionariosObj, tipobase As Integer, strConexao As String) As String
        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)


        Try
            Dim ativo As Integer

            If funcionarios.ativo Then
                ativo = 0
            Else
                ativo = 1
            End If


            ' Every column except codigo is in the SET list, so any field the caller leaves at its
            ' default replaces the stored value. To change one column only, use a single-field
            ' method such as AlteraCargaHorariaFuncionario. The placeholder names must match the
            ' AddWithValue names below, because both providers bind by name and not by position.
            strInstrucao = "UPDATE funcionarios SET datacadastro = @datacadastro, barras= @barras, nome = @nome," &
                " cpf = @cpf, rg = @rg, cargo = @cargo, setor = @setor, nascimento = @nascimento," &
                " ctps = @ctps, ativo = @ativo, cep = @cep, estado = @estado, logradouro = @logradouro, numero = @numero, complemento = @complemento," &
                " bairro = @bairro, municipio = @municipio, codmunicipio = @codmunicipio, banco = @banco, codigobanco = @codigobanco, agencia = @agencia," &
                " conta = @conta, operacao = @operacao, salario = @salario, demitido = @demitido,  datademitido = @datademitido," &
                " PIS = @PIS, PASEP = @PASEP, conjuge = @conjuge, nascimento2 = @nascimento2, filhos = @filhos, nomefilho = @nomefilho, telefone = @telefone," &
                " celular = @celular, email = @email, email2 = @email2 ," &
                " he01 = @he01, iniciohe01 = @iniciohe01, fimhe01 = @fimhe01, " &
                " he02 = @he02, iniciohe02 = @iniciohe02, fimhe02 = @fimhe02, he03 = @he03, iniciohe03 = @iniciohe03, fimhe03 = @fimhe03," &
                " he04 = @he04, iniciohe04 = @iniciohe04, fimhe04 = @fimhe04, " &
                " percentual01 = @percentual01, percentual02 = @percentual02, percentual03 = @percentual03, percentual04 = @percentual04, codexterno = @codexterno," &
                " afastado = @afastado, dataafastado = @dataafastado, motivoafastado = @motivoafastado, codempresa = @codempresa," &
                "        cargahoraria = @cargahoraria, preassinalado = @preassinalado, vale = @vale, " &
                " folga = @folga , periculosidade = @periculosidade , insalubridade = @insalubridade ," &
                " tiposalario = @tiposalario, jornada = @jornada, " &
                "  obs = @obs, impressaodigital = @impressaodigital  Where codigo = @codigo"

            ' tipobase is an Integer compared with the string "2", and VB converts the string to a
            ' number. So 2 selects the MySQL branch, and any other number, such as 0, 1 or 3, goes
            ' to SQL Server.
            If tipobase = "2" Then
                ' CommandText has to be set here because the command was created at the top with
                ' the field's earlier text, which is either empty or another method's statement.
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                ' The order of these calls does not matter, because placeholders are matched by
                ' name. Leaving one name out makes the command fail, and the Catch then returns
                ' the ERRO text.
                comandomysql.Parameters.AddWithValue("@codigo", funcionarios.codigo)
                comandomysql.Parameters.AddWithValue("@datacadastro", funcionarios.datacadastro)
                comandomysql.Parameters.AddWithValue("@barras", funcionarios.barras)
                comandomysql.Parameters.AddWithValue("@nome", funcionarios.nome)
                comandomysql.Parameters.AddWithValue("@cpf", funcionarios.cpf)
                comandomysql.Parameters.AddWithValue("@rg", funcionarios.rg)
                comandomysql.Parameters.AddWithValue("@cargo", funcionarios.cargo)
                comandomysql.Parameters.AddWithValue("@setor", funcionarios.setor)
                comandomysql.Parameters.AddWithValue("@nascimento", funcionarios.nascimento)
                comandomysql.Parameters.AddWithValue("@ctps", funcionarios.ctps)
                ' The Boolean itself is bound, and each provider converts it to its own boolean
                ' form. The read methods treat "True", "1" and "-1" as set when they turn the
                ' value back into "1".
                comandomysql.Parameters.AddWithValue("@ativo", funcionarios.ativo)
                comandomysql.Parameters.AddWithValue("@cep", funcionarios.cep)
                comandomysql.Parameters.AddWithValue("@estado", funcionarios.estado)
                comandomysql.Parameters.AddWithValue("@logradouro", funcionarios.logradouro)
                comandomysql.Parameters.AddWithValue("@numero", funcionarios.numero)
                comandomysql.Parameters.AddWithValue("@complemento", funcionarios.complemento)
                comandomysql.Parameters.AddWithValue("@bairro", funcionarios.bairro)
                comandomysql.Parameters.AddWithValue("@municipio", funcionarios.municipio)
                comandomysql.Parameters.AddWithValue("@codmunicipio", funcionarios.codmunicipio)
                comandomysql.Parameters.AddWithValue("@banco", funcionarios.banco)
                comandomysql.Parameters.AddWithValue("@codigobanco", funcionarios.codigobanco)
                comandomysql.Parameters.AddWithValue("@agencia", funcionarios.agencia)
                comandomysql.Parameters.AddWithValue("@conta", funcionarios.conta)
                comandomysql.Parameters.AddWithValue("@operacao", funcionarios.operacao)
                comandomysql.Parameters.AddWithValue("@salario", funcionarios.salario)
                comandomysql.Parameters.AddWithValue("@demitido", funcionarios.demitido)
                comandomysql.Parameters.AddWithValue("@datademitido", funcionarios.datademitido)
                comandomysql.Parameters.AddWithValue("@PIS", funcionarios.PIS)
                comandomysql.Parameters.AddWithValue("@PASEP", funcionarios.PASEP)
                comandomysql.Parameters.AddWithValue("@conjuge", funcionarios.conjuge)
                comandomysql.Parameters.AddWithValue("@nascimento2", funcionarios.nascimento2)
                comandomysql.Parameters.AddWithValue("@filhos", funcionarios.filhos)
                comandomysql.Parameters.AddWithValue("@nomefilho", funcionarios.nomefilho)
                comandomysql.Parameters.AddWithValue("@telefone", funcionarios.telefone)
                comandomysql.Parameters.AddWithValue("@celular", funcionarios.celular)
                comandomysql.Parameters.AddWithValue("@email", funcionarios.email)
                comandomysql.Parameters.AddWithValue("@email2", funcionarios.email2)
                comandomysql.Parameters.AddWithValue("@he01", funcionarios.he01)
                comandomysql.Parameters.AddWithValue("@iniciohe01", funcionarios.iniciohe01)
                comandomysql.Parameters.AddWithValue("@fimhe01", funcionarios.fimhe01)
                comandomysql.Parameters.AddWithValue("@he02", funcionarios.he02)
                comandomysql.Parameters.AddWithValue("@iniciohe02", funcionarios.iniciohe02)
                comandomysql.Parameters.AddWithValue("@fimhe02", funcionarios.fimhe02)
                comandomysql.Parameters.AddWithValue("@he03", funcionarios.he03)
                comandomysql.Parameters.AddWithValue("@iniciohe03", funcionarios.iniciohe03)
                comandomysql.Parameters.AddWithValue("@fimhe03", funcionarios.fimhe03)
                comandomysql.Parameters.AddWithValue("@he04", funcionarios.he04)
                comandomysql.Parameters.AddWithValue("@iniciohe04", funcionarios.iniciohe04)
                comandomysql.Parameters.AddWithValue("@fimhe04", funcionarios.fimhe04)
                comandomysql.Parameters.AddWithValue("@percentual01", funcionarios.percentual01)
                comandomysql.Parameters.AddWithValue("@percentual02", funcionarios.percentual02)
                comandomysql.Parameters.AddWithValue("@percentual03", funcionarios.percentual03)
                comandomysql.Parameters.AddWithValue("@percentual04", funcionarios.percentual04)
                comandomysql.Parameters.AddWithValue("@codexterno", funcionarios.codexterno)
                comandomysql.Parameters.AddWithValue("@afastado", funcionarios.afastado)
                comandomysql.Parameters.AddWithValue("@dataafastado", funcionarios.dataafastado)
                comandomysql.Parameters.AddWithValue("@motivoafastado", funcionarios.motivoafastado)
                comandomysql.Parameters.AddWithValue("@codempresa", funcionarios.codempresa)
                comandomysql.Parameters.AddWithValue("@cargahoraria", funcionarios.cargahoraria)
                comandomysql.Parameters.AddWithValue("@preassinalado", funcionarios.preassinalado)
                comandomysql.Parameters.AddWithValue("@vale", funcionarios.vale)
                comandomysql.Parameters.AddWithValue("@folga", funcionarios.folga)
                comandomysql.Parameters.AddWithValue("@periculosidade", funcionarios.periculosidade)
                comandomysql.Parameters.AddWithValue("@insalubridade", funcionarios.insalubridade)
                comandomysql.Parameters.AddWithValue("@tiposalario", funcionarios.tiposalario)
                comandomysql.Parameters.AddWithValue("@jornada", funcionarios.jornada)
                comandomysql.Parameters.AddWithValue("@obs", funcionarios.obs)
                comandomysql.Parameters.AddWithValue("@impressaodigital", funcionarios.impressaodigital)

                ' The connection is opened only after every parameter is bound, and it is held for
                ' this one ExecuteNonQuery.
                conexaomysql.Open()
                comandomysql.ExecuteNonQuery()
                ' If ExecuteNonQuery throws, this Close is skipped and the Finally closes the
                ' connection instead.
                conexaomysql.Close()
            Else


                ' Same statement on SQL Server, with the parameters bound on the SqlCommand; the
                ' MySQL command created at the top is never used on this path.
                comando.CommandText = strInstrucao
                comando.Connection = conexao

                comando.Parameters.AddWithValue("@codigo", funcionarios.codigo)
                comando.Parameters.AddWithValue("@datacadastro", funcionarios.datacadastro)
                comando.Parameters.AddWithValue("@barras", funcionarios.barras)
                comando.Parameters.AddWithValue("@nome", funcionarios.nome)
                comando.Parameters.AddWithValue("@cpf", funcionarios.cpf)
                comando.Parameters.AddWithValue("@rg", funcionarios.rg)
                comando.Parameters.AddWithValue("@cargo", funcionarios.cargo)
                comando.Parameters.AddWithValue("@setor", funcionarios.setor)
                comando.Parameters.AddWithValue("@nascimento", funcionarios.nascimento)
                comando.Parameters.AddWithValue("@ctps", funcionarios.ctps)
                comando.Parameters.AddWithValue("@ativo", funcionarios.ativo)
                comando.Parameters.AddWithValue("@cep", funcionarios.cep)
                comando.Parameters.AddWithValue("@estado", funcionarios.estado)
                comando.Parameters.AddWithValue("@logradouro", funcionarios.logradouro)
                comando.Parameters.AddWithValue("@numero", funcionarios.numero)
                comando.Parameters.AddWithValue("@complemento", funcionarios.complemento)
                comando.Parameters.AddWithValue("@bairro", funcionarios.bairro)
                comando.Parameters.AddWithValue("@municipio", funcionarios.municipio)
                comando.Parameters.AddWithValue("@codmunicipio", funcionarios.codmunicipio)
                comando.Parameters.AddWithValue("@banco", funcionarios.banco)
                comando.Parameters.AddWithValue("@codigobanco", funcionarios.codigobanco)
                comando.Parameters.AddWithValue("@agencia", funcionarios.agencia)
                comando.Parameters.AddWithValue("@conta", funcionarios.conta)
                comando.Parameters.AddWithValue("@operacao", funcionarios.operacao)
                comando.Parameters.AddWithValue("@salario", funcionarios.salario)
                comando.Parameters.AddWithValue("@demitido", funcionarios.demitido)
                comando.Parameters.AddWithValue("@datademitido", funcionarios.datademitido)
                comando.Parameters.AddWithValue("@PIS", funcionarios.PIS)
                comando.Parameters.AddWithValue("@PASEP", funcionarios.PASEP)
                comando.Parameters.AddWithValue("@conjuge", funcionarios.conjuge)
                comando.Parameters.AddWithValue("@nascimento2", funcionarios.nascimento2)
                comando.Parameters.AddWithValue("@filhos", funcionarios.filhos)
                comando.Parameters.AddWithValue("@nomefilho", funcionarios.nomefilho)
                comando.Parameters.AddWithValue("@telefone", funcionarios.telefone)
                comando.Parameters.AddWithValue("@celular", funcionarios.celular)
                comando.Parameters.AddWithValue("@email", funcionarios.email)
                comando.Parameters.AddWithValue("@email2", funcionarios.email2)
                comando.Parameters.AddWithValue("@he01", funcionarios.he01)
                comando.Parameters.AddWithValue("@iniciohe01", funcionarios.iniciohe01)
                comando.Parameters.AddWithValue("@fimhe01", funcionarios.fimhe01)
                comando.Parameters.AddWithValue("@he02", funcionarios.he02)
                comando.Parameters.AddWithValue("@iniciohe02", funcionarios.iniciohe02)
                comando.Parameters.AddWithValue("@fimhe02", funcionarios.fimhe02)
                comando.Parameters.AddWithValue("@he03", funcionarios.he03)
                comando.Parameters.AddWithValue("@iniciohe03", funcionarios.iniciohe03)
                comando.Parameters.AddWithValue("@fimhe03", funcionarios.fimhe03)
                comando.Parameters.AddWithValue("@he04", funcionarios.he04)
                comando.Parameters.AddWithValue("@iniciohe04", funcionarios.iniciohe04)
                comando.Parameters.AddWithValue("@fimhe04", funcionarios.fimhe04)
                comando.Parameters.AddWithValue("@percentual01", funcionarios.percentual01)
                comando.Parameters.AddWithValue("@percentual02", funcionarios.percentual02)
                comando.Parameters.AddWithValue("@percentual03", funcionarios.percentual03)
                comando.Parameters.AddWithValue("@percentual04", funcionarios.percentual04)
                comando.Parameters.AddWithValue("@codexterno", funcionarios.codexterno)
                comando.Parameters.AddWithValue("@afastado", funcionarios.afastado)
                comando.Parameters.AddWithValue("@dataafastado", funcionarios.dataafastado)
                comando.Parameters.AddWithValue("@motivoafastado", funcionarios.motivoafastado)
                comando.Parameters.AddWithValue("@codempresa", funcionarios.codempresa)
                comando.Parameters.AddWithValue("@cargahoraria", funcionarios.cargahoraria)
                comando.Parameters.AddWithValue("@preassinalado", funcionarios.preassinalado)
                comando.Parameters.AddWithValue("@vale", funcionarios.vale)
                comando.Parameters.AddWithValue("@folga", funcionarios.folga)
                comando.Parameters.AddWithValue("@periculosidade", funcionarios.periculosidade)
                comando.Parameters.AddWithValue("@insalubridade", funcionarios.insalubridade)
                comando.Parameters.AddWithValue("@tiposalario", funcionarios.tiposalario)
                comando.Parameters.AddWithValue("@jornada", funcionarios.jornada)
                comando.Parameters.AddWithValue("@obs", funcionarios.obs)
                comando.Parameters.AddWithValue("@impressaodigital", funcionarios.impressaodigital)

                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
            End If
            ' Both branches reach this line once ExecuteNonQuery returns. The string "1" is this
            ' method's success value, and every other result begins with "ERRO:".
            Return "1"
        Catch ex As Exception
            ' Inside a Catch, VB fills Err from the exception being handled, so Err.Description
            ' holds the same message as ex.Message.
            Dim aviso = Err.Description
            ' Mid keeps characters 1 to 100, so a 250-character message is cut to its first 100,
            ' while a 40-character one is kept whole after the fixed prefix.
            Return "ERRO: Atualizando Cliente: " & Mid(aviso, 1, 100)
        Finally
            ' Runs after success and after failure. Close on a connection that was never opened
            ' does nothing, so closing both is harmless whichever branch ran.
            conexao.Close()
            conexaomysql.Close()
        End Try

    End Function

    ''' <summary>
    ''' Rewrites only the cargahoraria column of the row with the given code, leaves every other
    ''' column as it is, and returns "1" or an "ERRO: …" string. The code and value pass through a
    ''' funcionariosObj, so they are bound with that type's field types, which makes the code an
    ''' Integer.
    ''' </summary>
    Public Function AlteraCargaHorariaFuncionario(codigofuncionario As String, cargahoraria As String, tipobase As String, strconexao As String) As String


        Dim conexao As New SqlConnection(strconexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strconexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)


        Dim atualiza As New funcionariosObj
        ' This String-to-Integer conversion runs before the Try. A code such as "12" becomes 12,
        ' but a non-numeric or empty one such as "abc" or "" throws InvalidCastException to the
        ' caller instead of producing the ERRO string.
        atualiza.codigo = codigofuncionario
        atualiza.cargahoraria = cargahoraria

        Try
            ' Only cargahoraria is in the SET list. A code with no matching row changes nothing
            ' and still yields "1".
            strInstrucao = "UPDATE funcionarios SET cargahoraria = @cargahoraria  Where codigo = @codigo"

            ' tipobase is a String in this method, so only the exact text "2" selects MySQL, and
            ' "2 " or " 2" go to SQL Server.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                comandomysql.Parameters.AddWithValue("@codigo", atualiza.codigo)
                comandomysql.Parameters.AddWithValue("@cargahoraria", atualiza.cargahoraria)

                conexaomysql.Open()
                comandomysql.ExecuteNonQuery()
                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                comando.Parameters.AddWithValue("@codigo", atualiza.codigo)
                comando.Parameters.AddWithValue("@cargahoraria", atualiza.cargahoraria)

                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
            End If

            ' Same success value as the other write methods.
            Return "1"
        Catch ex As Exception
            Dim aviso = Err.Description
            ' The error text is cut to 100 characters, as in Atualizarfuncionarios, after a prefix
            ' that names this operation.
            Return "ERRO: Alterando Carga Horária Funcionário: " & Mid(aviso, 1, 100)
        End Try

    End Function


    ''' <summary>
    ''' Follows the same pattern as AlteraCargaHorariaFuncionario but writes only the
    ''' impressaodigital column. The value is bound as a string parameter, so its content is stored
    ''' without being read or checked here.
    ''' </summary>
    Public Function AlteraimpressaoDigitalFuncionario(codigofuncionario As String, impressaodigital As String, tipobase As String, strconexao As String) As String


        Dim conexao As New SqlConnection(strconexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strconexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)


        Dim atualiza As New funcionariosObj
        ' Converted to Integer outside the Try, so a non-numeric or empty code throws
        ' InvalidCastException to the caller instead of returning an ERRO string.
        atualiza.codigo = codigofuncionario
        atualiza.impressaodigital = impressaodigital

        Try
            ' Only impressaodigital changes. RetornalistaimpressoesativasFuncionarios reads this
            ' column back and skips rows where it is blank, so writing an empty string removes the
            ' row from that list.
            strInstrucao = "UPDATE funcionarios SET impressaodigital = @impressaodigital  Where codigo = @codigo"

            ' Exact string test: "2" selects MySQL, and any other text selects SQL Server.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                comandomysql.Parameters.AddWithValue("@codigo", atualiza.codigo)
                comandomysql.Parameters.AddWithValue("@impressaodigital", atualiza.impressaodigital)

                conexaomysql.Open()
                comandomysql.ExecuteNonQuery()
                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                comando.Parameters.AddWithValue("@codigo", atualiza.codigo)
                comando.Parameters.AddWithValue("@impressaodigital", atualiza.impressaodigital)

                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
            End If

            Return "1"
        Catch ex As Exception
            Dim aviso = Err.Description
            ' Returned for any failure after the code conversion, including a failed Open, with
            ' the message cut to 100 characters.
            Return "ERRO: Atualizando Impressão Digital Funcionário: " & Mid(aviso, 1, 100)
        End Try

    End Function


    ''' <summary>
    ''' Returns a DataTable of only the codigo and nome columns for every row, with no filter and no
    ''' ORDER BY, so the row order is whatever the server gives. Any exception returns Nothing, so
    ''' callers must test for Nothing before reading rows. An empty table means the query worked and
    ''' found no rows.
    ''' </summary>
    Public Function Consultarfuncionarios(tipobase As Integer, strConexao As String) As DataTable
        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

        Dim dtable As New DataTable
        Dim dset As New DataSet
        Try
            strInstrucao = "SELECT codigo, nome FROM funcionarios"
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                ' The connection is already open when Fill runs, so Fill leaves it open, which is
                ' why Close follows.
                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                ' Fill puts the result into the DataSet's first table, and that table is the one
                ' returned.
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                ' Same query on SQL Server, using the SqlDataAdapter.
                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If


            Return dtable
        Catch ex As Exception
            Dim aviso = Err.Description
            ' The message read above is not passed on; the caller only sees Nothing.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row whose codigo matches and returns True, or returns False if any exception is
    ''' raised. True also comes back when no row had that code, for example codigo 999 in a table
    ''' without it, because the number of deleted rows is not checked.
    ''' </summary>
    Public Function Excluirfuncionarios(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean
        ' The connection objects are created inside the Try, so even a malformed connection string
        ' comes back as False rather than as an exception.
        Try
            Dim conexao As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conexao)


            Dim conexaomysql As New MySqlConnection(strConexao)
            Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

            ' The code is bound as an Integer parameter, so only rows with exactly that codigo are
            ' removed.
            strInstrucao = "DELETE FROM funcionarios WHERE codigo = @codigo"


            ' tipobase is numeric here, so 2 selects MySQL and any other value selects SQL Server.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql
                comandomysql.Parameters.AddWithValue("@codigo", codigo)
                conexaomysql.Open()
                comandomysql.ExecuteNonQuery()
                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@codigo", codigo)
                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
            End If

            Return True
        Catch ex As Exception
            ' Every failure, from the connection string to the DELETE itself, becomes False and no
            ' message is kept.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes every employee row. There is no Catch here, so a connection or SQL error propagates to
    ''' the caller.
    ''' </summary>
    Public Sub ExcluirTodososfuncionarios(tipobase As Integer, strConexao As String)

        ' Both connections are declared before the Try so that the Finally below can close them.
        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)


        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

        ' No WHERE clause, so one statement deletes every row in funcionarios.
        strInstrucao = "DELETE FROM funcionarios"

        Try


        If tipobase = "2" Then
            comandomysql.CommandText = strInstrucao
            comandomysql.Connection = conexaomysql

            conexaomysql.Open()
            comandomysql.ExecuteNonQuery()
            conexaomysql.Close()
        Else


            comando.CommandText = strInstrucao
            comando.Connection = conexao

            conexao.Open()
            comando.ExecuteNonQuery()
            conexao.Close()
        End If
        Finally
            ' Closes both connections on success and on failure. If there was an exception, it
            ' still leaves the method once the Finally finishes.
            conexaomysql.Close()
            conexao.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Inserts a new row from the object and returns "1", or "ERRO: Não foi possível SALVAR
    ''' usuário! " followed by up to 100 characters of the error. The INSERT names no columns, so
    ''' its 68 values must match the count and order of the table's columns exactly. Adding,
    ''' removing or moving a column in the table makes the statement fail or puts values into the
    ''' wrong columns.
    ''' </summary>
    Public Function Gravarfuncionarios(funcionarios As funcionariosObj, tipobase As Integer, strConexao As String) As String
        Dim ativo As Integer
        If funcionarios.ativo Then
            ativo = 1
        Else
            ativo = 0
        End If

        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)


        Try
            ' The order of the placeholders is what maps values to columns, unlike the parameter
            ' binding below, which is by name. codigo comes first, so the row is stored under the
            ' caller's codigo value.
            strInstrucao = "INSERT INTO funcionarios VALUES(@codigo, " &
                " @datacadastro," &
                " @barras, " &
                " @nome, " &
                " @cpf, " &
                " @rg, " &
                " @cargo, " &
                " @setor, " &
                " @nascimento," &
                " @ctps," &
                " @ativo," &
                " @cep," &
                " @estado," &
                " @logradouro," &
                " @numero," &
                " @complemento," &
                " @bairro," &
                " @municipio," &
                " @codmunicipio," &
                " @banco," &
                " @codigobanco," &
                " @agencia," &
                " @conta," &
                " @operacao," &
                " @salario," &
                " @demitido, " &
                " @datademitido," &
                " @PIS," &
                " @PASEP," &
                " @conjuge," &
                " @nascimento2," &
                " @filhos," &
                " @nomefilho," &
                " @telefone," &
                " @celular," &
                " @email," &
                " @email2 ," &
                " @he01," &
                " @iniciohe01," &
                " @fimhe01," &
                " @he02," &
                " @iniciohe02," &
                " @fimhe02," &
                " @he03," &
                " @iniciohe03," &
                " @fimhe03," &
                " @he04," &
                " @iniciohe04," &
                " @fimhe04," &
                " @percentual01," &
                " @percentual02," &
                " @percentual03," &
                " @percentual04," &
                " @codexterno," &
                " @afastado," &
                " @dataafastado," &
                " @motivoafastado," &
                " @codempresa," &
                " @cargahoraria," &
                " @preassinalado, " &
                " @vale, " &
                "  @folga , " &
                " @periculosidade , " &
                " @insalubridade," &
                " @tiposalario," &
                " @jornada, " &
                " @obs," &
                " @impressaodigital)"

            ' Same numeric test as the other methods: tipobase 2 goes to MySQL and every other
            ' value to SQL Server.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql
                ' These names must match the placeholders in the VALUES list, but the order of the
                ' calls need not, because binding is by name.
                comandomysql.Parameters.AddWithValue("@codigo", funcionarios.codigo)
                comandomysql.Parameters.AddWithValue("@datacadastro", funcionarios.datacadastro)
                comandomysql.Parameters.AddWithValue("@barras", funcionarios.barras)
                comandomysql.Parameters.AddWithValue("@nome", funcionarios.nome)
                comandomysql.Parameters.AddWithValue("@cpf", funcionarios.cpf)
                comandomysql.Parameters.AddWithValue("@rg", funcionarios.rg)
                comandomysql.Parameters.AddWithValue("@cargo", funcionarios.cargo)
                comandomysql.Parameters.AddWithValue("@setor", funcionarios.setor)
                comandomysql.Parameters.AddWithValue("@nascimento", funcionarios.nascimento)
                comandomysql.Parameters.AddWithValue("@ctps", funcionarios.ctps)
                ' ativo is bound as the Boolean itself, as in the update.
                comandomysql.Parameters.AddWithValue("@ativo", funcionarios.ativo)
                comandomysql.Parameters.AddWithValue("@cep", funcionarios.cep)
                comandomysql.Parameters.AddWithValue("@estado", funcionarios.estado)
                comandomysql.Parameters.AddWithValue("@logradouro", funcionarios.logradouro)
                comandomysql.Parameters.AddWithValue("@numero", funcionarios.numero)
                comandomysql.Parameters.AddWithValue("@complemento", funcionarios.complemento)
                comandomysql.Parameters.AddWithValue("@bairro", funcionarios.bairro)
                comandomysql.Parameters.AddWithValue("@municipio", funcionarios.municipio)
                comandomysql.Parameters.AddWithValue("@codmunicipio", funcionarios.codmunicipio)
                comandomysql.Parameters.AddWithValue("@banco", funcionarios.banco)
                comandomysql.Parameters.AddWithValue("@codigobanco", funcionarios.codigobanco)
                comandomysql.Parameters.AddWithValue("@agencia", funcionarios.agencia)
                comandomysql.Parameters.AddWithValue("@conta", funcionarios.conta)
                comandomysql.Parameters.AddWithValue("@operacao", funcionarios.operacao)
                comandomysql.Parameters.AddWithValue("@salario", funcionarios.salario)
                comandomysql.Parameters.AddWithValue("@demitido", funcionarios.demitido)
                comandomysql.Parameters.AddWithValue("@datademitido", funcionarios.datademitido)
                comandomysql.Parameters.AddWithValue("@PIS", funcionarios.PIS)
                comandomysql.Parameters.AddWithValue("@PASEP", funcionarios.PASEP)
                comandomysql.Parameters.AddWithValue("@conjuge", funcionarios.conjuge)
                comandomysql.Parameters.AddWithValue("@nascimento2", funcionarios.nascimento2)
                comandomysql.Parameters.AddWithValue("@filhos", funcionarios.filhos)
                comandomysql.Parameters.AddWithValue("@nomefilho", funcionarios.nomefilho)
                comandomysql.Parameters.AddWithValue("@telefone", funcionarios.telefone)
                comandomysql.Parameters.AddWithValue("@celular", funcionarios.celular)
                comandomysql.Parameters.AddWithValue("@email", funcionarios.email)
                comandomysql.Parameters.AddWithValue("@email2", funcionarios.email2)
                comandomysql.Parameters.AddWithValue("@he01", funcionarios.he01)
                comandomysql.Parameters.AddWithValue("@iniciohe01", funcionarios.iniciohe01)
                comandomysql.Parameters.AddWithValue("@fimhe01", funcionarios.fimhe01)
                comandomysql.Parameters.AddWithValue("@he02", funcionarios.he02)
                comandomysql.Parameters.AddWithValue("@iniciohe02", funcionarios.iniciohe02)
                comandomysql.Parameters.AddWithValue("@fimhe02", funcionarios.fimhe02)
                comandomysql.Parameters.AddWithValue("@he03", funcionarios.he03)
                comandomysql.Parameters.AddWithValue("@iniciohe03", funcionarios.iniciohe03)
                comandomysql.Parameters.AddWithValue("@fimhe03", funcionarios.fimhe03)
                comandomysql.Parameters.AddWithValue("@he04", funcionarios.he04)
                comandomysql.Parameters.AddWithValue("@iniciohe04", funcionarios.iniciohe04)
                comandomysql.Parameters.AddWithValue("@fimhe04", funcionarios.fimhe04)
                comandomysql.Parameters.AddWithValue("@percentual01", funcionarios.percentual01)
                comandomysql.Parameters.AddWithValue("@percentual02", funcionarios.percentual02)
                comandomysql.Parameters.AddWithValue("@percentual03", funcionarios.percentual03)
                comandomysql.Parameters.AddWithValue("@percentual04", funcionarios.percentual04)
                comandomysql.Parameters.AddWithValue("@codexterno", funcionarios.codexterno)
                comandomysql.Parameters.AddWithValue("@afastado", funcionarios.afastado)
                comandomysql.Parameters.AddWithValue("@dataafastado", funcionarios.dataafastado)
                comandomysql.Parameters.AddWithValue("@motivoafastado", funcionarios.motivoafastado)
                comandomysql.Parameters.AddWithValue("@codempresa", funcionarios.codempresa)
                comandomysql.Parameters.AddWithValue("@cargahoraria", funcionarios.cargahoraria)
                comandomysql.Parameters.AddWithValue("@preassinalado", funcionarios.preassinalado)
                comandomysql.Parameters.AddWithValue("@vale", funcionarios.vale)
                comandomysql.Parameters.AddWithValue("@folga", funcionarios.folga)
                comandomysql.Parameters.AddWithValue("@periculosidade", funcionarios.periculosidade)
                comandomysql.Parameters.AddWithValue("@insalubridade", funcionarios.insalubridade)
                comandomysql.Parameters.AddWithValue("@tiposalario", funcionarios.tiposalario)
                comandomysql.Parameters.AddWithValue("@jornada", funcionarios.jornada)
                comandomysql.Parameters.AddWithValue("@obs", funcionarios.obs)
                comandomysql.Parameters.AddWithValue("@impressaodigital", funcionarios.impressaodigital)
                conexaomysql.Open()
                comandomysql.ExecuteNonQuery()
                conexaomysql.Close()
            Else


                ' SQL Server path with the same 68 parameters on the SqlCommand.
                comando.CommandText = strInstrucao
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@codigo", funcionarios.codigo)
                comando.Parameters.AddWithValue("@datacadastro", funcionarios.datacadastro)
                comando.Parameters.AddWithValue("@barras", funcionarios.barras)
                comando.Parameters.AddWithValue("@nome", funcionarios.nome)
                comando.Parameters.AddWithValue("@cpf", funcionarios.cpf)
                comando.Parameters.AddWithValue("@rg", funcionarios.rg)
                comando.Parameters.AddWithValue("@cargo", funcionarios.cargo)
                comando.Parameters.AddWithValue("@setor", funcionarios.setor)
                comando.Parameters.AddWithValue("@nascimento", funcionarios.nascimento)
                comando.Parameters.AddWithValue("@ctps", funcionarios.ctps)
                comando.Parameters.AddWithValue("@ativo", funcionarios.ativo)
                comando.Parameters.AddWithValue("@cep", funcionarios.cep)
                comando.Parameters.AddWithValue("@estado", funcionarios.estado)
                comando.Parameters.AddWithValue("@logradouro", funcionarios.logradouro)
                comando.Parameters.AddWithValue("@numero", funcionarios.numero)
                comando.Parameters.AddWithValue("@complemento", funcionarios.complemento)
                comando.Parameters.AddWithValue("@bairro", funcionarios.bairro)
                comando.Parameters.AddWithValue("@municipio", funcionarios.municipio)
                comando.Parameters.AddWithValue("@codmunicipio", funcionarios.codmunicipio)
                comando.Parameters.AddWithValue("@banco", funcionarios.banco)
                comando.Parameters.AddWithValue("@codigobanco", funcionarios.codigobanco)
                comando.Parameters.AddWithValue("@agencia", funcionarios.agencia)
                comando.Parameters.AddWithValue("@conta", funcionarios.conta)
                comando.Parameters.AddWithValue("@operacao", funcionarios.operacao)
                comando.Parameters.AddWithValue("@salario", funcionarios.salario)
                comando.Parameters.AddWithValue("@demitido", funcionarios.demitido)
                comando.Parameters.AddWithValue("@datademitido", funcionarios.datademitido)
                comando.Parameters.AddWithValue("@PIS", funcionarios.PIS)
                comando.Parameters.AddWithValue("@PASEP", funcionarios.PASEP)
                comando.Parameters.AddWithValue("@conjuge", funcionarios.conjuge)
                comando.Parameters.AddWithValue("@nascimento2", funcionarios.nascimento2)
                comando.Parameters.AddWithValue("@filhos", funcionarios.filhos)
                comando.Parameters.AddWithValue("@nomefilho", funcionarios.nomefilho)
                comando.Parameters.AddWithValue("@telefone", funcionarios.telefone)
                comando.Parameters.AddWithValue("@celular", funcionarios.celular)
                comando.Parameters.AddWithValue("@email", funcionarios.email)
                comando.Parameters.AddWithValue("@email2", funcionarios.email2)
                comando.Parameters.AddWithValue("@he01", funcionarios.he01)
                comando.Parameters.AddWithValue("@iniciohe01", funcionarios.iniciohe01)
                comando.Parameters.AddWithValue("@fimhe01", funcionarios.fimhe01)
                comando.Parameters.AddWithValue("@he02", funcionarios.he02)
                comando.Parameters.AddWithValue("@iniciohe02", funcionarios.iniciohe02)
                comando.Parameters.AddWithValue("@fimhe02", funcionarios.fimhe02)
                comando.Parameters.AddWithValue("@he03", funcionarios.he03)
                comando.Parameters.AddWithValue("@iniciohe03", funcionarios.iniciohe03)
                comando.Parameters.AddWithValue("@fimhe03", funcionarios.fimhe03)
                comando.Parameters.AddWithValue("@he04", funcionarios.he04)
                comando.Parameters.AddWithValue("@iniciohe04", funcionarios.iniciohe04)
                comando.Parameters.AddWithValue("@fimhe04", funcionarios.fimhe04)
                comando.Parameters.AddWithValue("@percentual01", funcionarios.percentual01)
                comando.Parameters.AddWithValue("@percentual02", funcionarios.percentual02)
                comando.Parameters.AddWithValue("@percentual03", funcionarios.percentual03)
                comando.Parameters.AddWithValue("@percentual04", funcionarios.percentual04)
                comando.Parameters.AddWithValue("@codexterno", funcionarios.codexterno)
                comando.Parameters.AddWithValue("@afastado", funcionarios.afastado)
                comando.Parameters.AddWithValue("@dataafastado", funcionarios.dataafastado)
                comando.Parameters.AddWithValue("@motivoafastado", funcionarios.motivoafastado)
                comando.Parameters.AddWithValue("@codempresa", funcionarios.codempresa)
                comando.Parameters.AddWithValue("@cargahoraria", funcionarios.cargahoraria)
                comando.Parameters.AddWithValue("@preassinalado", funcionarios.preassinalado)
                comando.Parameters.AddWithValue("@vale", funcionarios.vale)
                comando.Parameters.AddWithValue("@folga", funcionarios.folga)
                comando.Parameters.AddWithValue("@periculosidade", funcionarios.periculosidade)
                comando.Parameters.AddWithValue("@insalubridade", funcionarios.insalubridade)
                comando.Parameters.AddWithValue("@tiposalario", funcionarios.tiposalario)
                comando.Parameters.AddWithValue("@jornada", funcionarios.jornada)
                comando.Parameters.AddWithValue("@obs", funcionarios.obs)
                comando.Parameters.AddWithValue("@impressaodigital", funcionarios.impressaodigital)


                conexao.Open()
                comando.ExecuteNonQuery()
                conexao.Close()
            End If
            ' As in the update, "1" means the INSERT ran without an exception.
            Return "1"
        Catch ex As Exception
            Dim aviso = Err.Description
            ' Reads Err.Description again rather than the local aviso; both hold the same text,
            ' which is cut to 100 characters here.
            Return "ERRO: Não foi possível SALVAR usuário! " & Mid(Err.Description, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Counts the rows whose cpf equals the argument exactly. It returns that number, 0 when none
    ''' match, or -1 on any exception. A Nothing argument is sent as an empty string, so it counts
    ''' rows with an empty cpf rather than failing.
    ''' </summary>
    Public Function verificaquantoscpfscadastrados(cpffuncionario As String, tipobase As Integer, strConexao As String) As Integer
        Dim dtable As New DataTable
        Dim dset As New DataSet

        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)
        Try
            strInstrucao = "SELECT codigo FROM funcionarios where cpf = @cpf"
            ' The parameter is added to both commands before the statement text is assigned. That
            ' order works because the command holds its parameters and sends them only when the
            ' adapter runs it.
            comando.Parameters.AddWithValue("@cpf", If(cpffuncionario, String.Empty))
            comandomysql.Parameters.AddWithValue("@cpf", If(cpffuncionario, String.Empty))

            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                ' SQL Server path; the parameter was already bound on this command above.
                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If

            ' Every returned row counts, so two records sharing a cpf give 2. If the record being
            ' checked already has that cpf, it is included in the count.
            Return dtable.Rows.Count
        Catch ex As Exception
            Dim aviso = Err.Description
            ' -1 marks a failure and cannot be mistaken for a count, which is never negative.
            Return -1
        End Try

    End Function
    ''' <summary>
    ''' Counts rows whose pis equals the argument; the argument, although named cpffuncionario, is
    ''' matched against the pis column. It returns the count, 0 for none, or -1 on an exception, and
    ''' a Nothing argument is searched as an empty string.
    ''' </summary>
    Public Function verificaquantospiscadastrados(cpffuncionario As String, tipobase As Integer, strConexao As String) As Integer
        Dim dtable As New DataTable
        Dim dset As New DataSet

        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)
        Try
            ' Exact match, not LIKE, so a row counts only if its stored punctuation and spacing
            ' are the same as in the argument.
            strInstrucao = "SELECT codigo FROM funcionarios where pis = @pis"
            comando.Parameters.AddWithValue("@pis", If(cpffuncionario, String.Empty))
            comandomysql.Parameters.AddWithValue("@pis", If(cpffuncionario, String.Empty))

            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If

            Return dtable.Rows.Count
        Catch ex As Exception
            Dim aviso = Err.Description
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Reports whether a row with the given codigo exists: "0" for none, "1" for one or more, or
    ''' "ERRO: " with up to 100 characters of the error. The code is bound as a string parameter,
    ''' and Nothing is sent as an empty string.
    ''' </summary>
    Public Function verificasecodigofuncionariosexiste(codigofuncionarios As String, tipobase As Integer, strConexao As String) As String
        Dim dtable As New DataTable
        Dim dset As New DataSet

        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)
        Try
            strInstrucao = "SELECT * FROM funcionarios where codigo = @codigo"
            comando.Parameters.AddWithValue("@codigo", If(codigofuncionarios, String.Empty))
            comandomysql.Parameters.AddWithValue("@codigo", If(codigofuncionarios, String.Empty))

            ' Same backend choice as the other methods, by the numeric value of tipobase.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If

            ' Zero rows gives "0", and any positive count, even two rows with the same codigo,
            ' gives "1".
            If dtable.Rows.Count = 0 Then
                Return "0"
            Else
                Return "1"
            End If
        Catch ex As Exception
            Dim aviso = Err.Description
            Return "ERRO: " & Mid(aviso, 1, 100)
        End Try

    End Function

    ''' <summary>
    ''' Returns the full 68-item record of each matching row as one flat list of strings. A
    ''' non-empty numeric codigofuncionario is matched against codigo, or against barras when
    ''' buscaporbarras is True; any other value, such as "" or "A12", selects all rows.
    ''' somenteativos keeps only rows whose ativo is not '0'. On failure the list holds "ERRO", the
    ''' description and the error number.
    ''' </summary>
    Public Function Retornadadosfuncionarios(codigofuncionario As String, tipobase As Integer, strConexao As String, buscaporbarras As Boolean, somenteativos As Boolean) As List(Of String)
        ' The connections are created inside the outer Try, so a malformed connection string also
        ' comes back as the ERRO list.
        Try
            Dim conexao As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conexao)

            Dim conexaomysql As New MySqlConnection(strConexao)
            Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

            Dim dtable As New DataTable
            Dim dset As New DataSet
            ' IsNumeric decides the branch. "123" searches by key, while "", Nothing (which VB
            ' treats as equal to "") and "12a" all fall to the query for all rows. Because of this
            ' test, a barcode search runs only for barcodes that IsNumeric accepts.
            If codigofuncionario <> "" And IsNumeric(codigofuncionario) Then
                If buscaporbarras = False Then
                    strInstrucao = "SELECT * FROM funcionarios where codigo = @codigofuncionario "
                Else
                    strInstrucao = "SELECT * FROM funcionarios where barras = @codigofuncionario "
                End If
                ' The same string value is bound for both the codigo and the barras form, and the
                ' server compares it with whichever column the statement names.
                comando.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                comandomysql.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                ' Appended after the WHERE clause, so the finished text reads, for example, "…
                ' where codigo = @codigofuncionario  AND ativo <> '0'".
                If somenteativos Then
                    strInstrucao = strInstrucao & " AND ativo <> '0'"
                End If
            Else
                ' Without somenteativos this query has no WHERE and no ORDER BY. With it, only
                ' rows whose ativo is not '0' are kept, ordered by nome.
                strInstrucao = "SELECT * FROM funcionarios "
                If somenteativos Then
                    strInstrucao = strInstrucao & " WHERE ativo <> '0' ORDER BY nome"
                End If
            End If

            ' The inner Finally closes both connections if Open or Fill throws, before the outer
            ' Catch turns the exception into the ERRO list.
            Try
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If
            Finally
                conexaomysql.Close()
                conexao.Close()
            End Try

            ' Each row adds 68 strings in a fixed order, so row k's values start at index 68 × k.
            ' With two matching rows the list holds 136 items, and the second row's codigo is at
            ' index 68. No matching rows give an empty list, not an error.
            Dim dadosfuncionarios As New List(Of String)
            For Each dr As DataRow In dtable.Rows
                dadosfuncionarios.Add(dr("codigo").ToString)
                dadosfuncionarios.Add(dr("datacadastro").ToString())
                dadosfuncionarios.Add(dr("barras").ToString())
                dadosfuncionarios.Add(dr("nome").ToString)
                dadosfuncionarios.Add(dr("cpf").ToString)
                dadosfuncionarios.Add(dr("rg").ToString)
                dadosfuncionarios.Add(dr("cargo").ToString)
                dadosfuncionarios.Add(dr("setor").ToString)
                dadosfuncionarios.Add(dr("nascimento").ToString)
                dadosfuncionarios.Add(dr("ctps").ToString)
                ' Flag columns come back as "True"/"False", "1"/"0" or "-1", depending on the
                ' provider and column type. "True", "1" and "-1" all become "1". Everything else
                ' becomes "0", including a NULL, which ToString turns into "".
                Select Case dr("ativo").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("cep").ToString)
                dadosfuncionarios.Add(dr("estado").ToString)
                dadosfuncionarios.Add(dr("logradouro").ToString)
                dadosfuncionarios.Add(dr("numero").ToString)
                dadosfuncionarios.Add(dr("complemento").ToString)
                ' Here the order differs from the UPDATE list: municipio and codmunicipio come
                ' before bairro, at 0-based positions 16, 17 and 18 of each row's block.
                dadosfuncionarios.Add(dr("municipio").ToString)
                dadosfuncionarios.Add(dr("codmunicipio").ToString)
                dadosfuncionarios.Add(dr("bairro").ToString)
                dadosfuncionarios.Add(dr("banco").ToString)
                dadosfuncionarios.Add(dr("codigobanco").ToString)
                dadosfuncionarios.Add(dr("agencia").ToString)
                dadosfuncionarios.Add(dr("conta").ToString)
                dadosfuncionarios.Add(dr("operacao").ToString)
                dadosfuncionarios.Add(dr("salario").ToString)
                ' demitido is normalised the same way and sits at position 25 of each block.
                Select Case dr("demitido").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("datademitido").ToString)
                dadosfuncionarios.Add(dr("PIS").ToString)
                dadosfuncionarios.Add(dr("PASEP").ToString)
                dadosfuncionarios.Add(dr("conjuge").ToString)
                dadosfuncionarios.Add(dr("nascimento2").ToString)
                dadosfuncionarios.Add(dr("filhos").ToString)
                dadosfuncionarios.Add(dr("nomefilho").ToString)
                dadosfuncionarios.Add(dr("telefone").ToString)
                dadosfuncionarios.Add(dr("celular").ToString)
                dadosfuncionarios.Add(dr("email").ToString)
                dadosfuncionarios.Add(dr("email2").ToString)
                ' The four numbered groups follow, each a normalised flag and its two strings,
                ' filling positions 37 to 48.
                Select Case dr("he01").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("iniciohe01").ToString)
                dadosfuncionarios.Add(dr("fimhe01").ToString)
                Select Case dr("he02").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("iniciohe02").ToString)
                dadosfuncionarios.Add(dr("fimhe02").ToString)
                Select Case dr("he03").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("iniciohe03").ToString)
                dadosfuncionarios.Add(dr("fimhe03").ToString)
                Select Case dr("he04").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("iniciohe04").ToString)
                dadosfuncionarios.Add(dr("fimhe04").ToString)

                ' percentual01 to percentual04 take positions 49 to 52, copied straight from the
                ' column text.
                dadosfuncionarios.Add(dr("percentual01").ToString)
                dadosfuncionarios.Add(dr("percentual02").ToString)
                dadosfuncionarios.Add(dr("percentual03").ToString)
                dadosfuncionarios.Add(dr("percentual04").ToString)
                dadosfuncionarios.Add(dr("codexterno").ToString)
                ' afastado, at position 54, is the next normalised flag.
                Select Case dr("afastado").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("dataafastado").ToString)
                dadosfuncionarios.Add(dr("motivoafastado").ToString)
                dadosfuncionarios.Add(dr("codempresa").ToString)
                dadosfuncionarios.Add(dr("cargahoraria").ToString)
                ' preassinalado is returned as its raw text, without the flag normalisation.
                dadosfuncionarios.Add(dr("preassinalado").ToString)
                ' vale is normalised like the other flags and sits at position 60.
                Select Case dr("vale").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("folga").ToString)
                dadosfuncionarios.Add(dr("periculosidade").ToString)
                dadosfuncionarios.Add(dr("insalubridade").ToString)
                dadosfuncionarios.Add(dr("tiposalario").ToString)
                dadosfuncionarios.Add(dr("jornada").ToString)
                dadosfuncionarios.Add(dr("obs").ToString)
                ' Last of the 68 items, at position 67.
                dadosfuncionarios.Add(dr("impressaodigital").ToString)
            Next

            Return dadosfuncionarios
        Catch ex As Exception
            ' Error form with three items: "ERRO", the message, and the error number converted to
            ' text. A caller can tell it from a record, because a record block has 68 items.
            Dim Dados As New List(Of String)
            Dados.Add("ERRO")
            Dados.Add(Err.Description)
            Dados.Add(Err.Number)
            Return Dados
        End Try

    End Function


    ''' <summary>
    ''' Returns the 68-item records of rows chosen by opcaotipo, sorted by campoordena, in the same
    ''' flat layout as Retornadadosfuncionarios. stringtipo supplies the value for the chosen
    ''' filter, and codempresa is used only by option 5. An empty stringtipo forces opcaotipo to 4,
    ''' which returns every row, inactive ones included. Any failure, including a rejected sort
    ''' text, returns "ERRO", the message and the error number.
    ''' </summary>
    Public Function Retornadadosfiltradosdefuncionarios(opcaotipo As Integer, stringtipo As String, campoordena As String, codempresa As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try
            Dim conexao As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conexao)

            Dim conexaomysql As New MySqlConnection(strConexao)
            Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

            Dim dtable As New DataTable
            Dim dset As New DataSet
            ' VB also treats Nothing as equal to "" here, so a missing filter value always means
            ' all rows. For example, opcaotipo 3 with stringtipo "" lists every row whatever its
            ' setor.
            If stringtipo = "" Then
                opcaotipo = 4
            End If
            ' Both parameters are bound up front whichever option is chosen, and Nothing is sent
            ' as an empty string.
            comando.Parameters.AddWithValue("@stringtipo", If(stringtipo, String.Empty))
            comando.Parameters.AddWithValue("@codempresa", If(codempresa, String.Empty))
            comandomysql.Parameters.AddWithValue("@stringtipo", If(stringtipo, String.Empty))
            comandomysql.Parameters.AddWithValue("@codempresa", If(codempresa, String.Empty))
            ' Only the values 0 to 5 assign a statement, and every option except 4 keeps only rows
            ' whose ativo is not '0'.
            Select Case opcaotipo
                Case 0
                    'busca por todos ativos
                    strInstrucao = "SELECT * FROM funcionarios WHERE ativo <> '0' "

                ' Option 1 matches the codempresa column against stringtipo, not against the
                ' codempresa argument.
                Case 1
                    'busca por empresa
                    strInstrucao = "SELECT * FROM funcionarios WHERE codempresa = @stringtipo AND ativo <> '0'"

                Case 2
                    'busca por codigo
                    strInstrucao = "SELECT * FROM funcionarios WHERE codigo = @stringtipo AND ativo <> '0'"

                Case 3
                    'busca por setor
                    strInstrucao = "SELECT * FROM funcionarios WHERE setor = @stringtipo AND ativo <> '0'"

                Case 4
                    'busca por todos 
                    strInstrucao = "SELECT * FROM funcionarios "

                ' Option 5 is the only one that uses both values: stringtipo for setor and the
                ' codempresa argument for the codempresa column.
                Case 5
                    'busca por setor e empresa   
                    strInstrucao = "SELECT * FROM funcionarios WHERE setor = @stringtipo AND codempresa = @codempresa AND ativo <> '0'"

            End Select

            ' campoordena is joined into the SQL text, so it is checked first. Letters, digits,
            ' underscore, space, comma and period are allowed, which accepts "nome" or "setor,
            ' nome" but rejects "nome;x" or "nome'". The ArgumentException lands in the outer
            ' Catch and comes back as the ERRO list.
            For Each caractere As Char In If(campoordena, String.Empty)
                If Not (Char.IsLetterOrDigit(caractere) OrElse caractere = "_"c OrElse caractere = " "c OrElse caractere = ","c OrElse caractere = "."c) Then
                    Throw New ArgumentException("Campo de ordenação inválido")
                End If
            Next

            ' An empty or Nothing campoordena passes the check but leaves nothing after ORDER BY.
            ' The server rejects that, so the call returns the ERRO list.
            strInstrucao = strInstrucao & " ORDER BY " & campoordena

            ' Backend chosen by the numeric value of tipobase, as in the other methods.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If

            ' Same 68-item block per row and same flag normalisation as Retornadadosfuncionarios,
            ' in the order given by campoordena.
            Dim dadosfuncionarios As New List(Of String)
            For Each dr As DataRow In dtable.Rows
                dadosfuncionarios.Add(dr("codigo").ToString)
                dadosfuncionarios.Add(dr("datacadastro").ToString())
                dadosfuncionarios.Add(dr("barras").ToString())
                dadosfuncionarios.Add(dr("nome").ToString)
                dadosfuncionarios.Add(dr("cpf").ToString)
                dadosfuncionarios.Add(dr("rg").ToString)
                dadosfuncionarios.Add(dr("cargo").ToString)
                dadosfuncionarios.Add(dr("setor").ToString)
                dadosfuncionarios.Add(dr("nascimento").ToString)
                dadosfuncionarios.Add(dr("ctps").ToString)
                Select Case dr("ativo").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("cep").ToString)
                dadosfuncionarios.Add(dr("estado").ToString)
                dadosfuncionarios.Add(dr("logradouro").ToString)
                dadosfuncionarios.Add(dr("numero").ToString)
                dadosfuncionarios.Add(dr("complemento").ToString)
                dadosfuncionarios.Add(dr("municipio").ToString)
                dadosfuncionarios.Add(dr("codmunicipio").ToString)
                dadosfuncionarios.Add(dr("bairro").ToString)
                dadosfuncionarios.Add(dr("banco").ToString)
                dadosfuncionarios.Add(dr("codigobanco").ToString)
                dadosfuncionarios.Add(dr("agencia").ToString)
                dadosfuncionarios.Add(dr("conta").ToString)
                dadosfuncionarios.Add(dr("operacao").ToString)
                dadosfuncionarios.Add(dr("salario").ToString)
                ' demitido, like every flag in this list, becomes "1" only for "True", "1" or
                ' "-1".
                Select Case dr("demitido").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("datademitido").ToString)
                dadosfuncionarios.Add(dr("PIS").ToString)
                dadosfuncionarios.Add(dr("PASEP").ToString)
                dadosfuncionarios.Add(dr("conjuge").ToString)
                dadosfuncionarios.Add(dr("nascimento2").ToString)
                dadosfuncionarios.Add(dr("filhos").ToString)
                dadosfuncionarios.Add(dr("nomefilho").ToString)
                dadosfuncionarios.Add(dr("telefone").ToString)
                dadosfuncionarios.Add(dr("celular").ToString)
                dadosfuncionarios.Add(dr("email").ToString)
                dadosfuncionarios.Add(dr("email2").ToString)
                Select Case dr("he01").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("iniciohe01").ToString)
                dadosfuncionarios.Add(dr("fimhe01").ToString)
                Select Case dr("he02").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("iniciohe02").ToString)
                dadosfuncionarios.Add(dr("fimhe02").ToString)
                Select Case dr("he03").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("iniciohe03").ToString)
                dadosfuncionarios.Add(dr("fimhe03").ToString)
                Select Case dr("he04").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("iniciohe04").ToString)
                dadosfuncionarios.Add(dr("fimhe04").ToString)

                dadosfuncionarios.Add(dr("percentual01").ToString)
                dadosfuncionarios.Add(dr("percentual02").ToString)
                dadosfuncionarios.Add(dr("percentual03").ToString)
                dadosfuncionarios.Add(dr("percentual04").ToString)
                dadosfuncionarios.Add(dr("codexterno").ToString)
                Select Case dr("afastado").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("dataafastado").ToString)
                dadosfuncionarios.Add(dr("motivoafastado").ToString)
                dadosfuncionarios.Add(dr("codempresa").ToString)
                dadosfuncionarios.Add(dr("cargahoraria").ToString)
                dadosfuncionarios.Add(dr("preassinalado").ToString)
                Select Case dr("vale").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios.Add("1")
                    Case Else
                        dadosfuncionarios.Add("0")
                End Select
                dadosfuncionarios.Add(dr("folga").ToString)
                dadosfuncionarios.Add(dr("periculosidade").ToString)
                dadosfuncionarios.Add(dr("insalubridade").ToString)
                dadosfuncionarios.Add(dr("tiposalario").ToString)
                dadosfuncionarios.Add(dr("jornada").ToString)
                dadosfuncionarios.Add(dr("obs").ToString)
                dadosfuncionarios.Add(dr("impressaodigital").ToString)
            Next

            Return dadosfuncionarios
        Catch ex As Exception
            ' Same error form as Retornadadosfuncionarios: "ERRO", the message and the number.
            Dim Dados As New List(Of String)
            Dados.Add("ERRO")
            Dados.Add(Err.Description)
            Dados.Add(Err.Number)
            Return Dados
        End Try

    End Function

    ''' <summary>
    ''' Searches one chosen column and returns seven strings per match: nome, codigo, telefone, cpf,
    ''' pis, barras and banco, in that order, so match k starts at index 7 × k. tipobusca picks the
    ''' column: 0 nome, 1 codigo, 2 telefone, 3 cpf, 4 pis, 5 barras, 6 banco. codigo and banco are
    ''' matched exactly, and the others use LIKE with the value wrapped in %. On an exception the
    ''' call returns whatever it collected so far, with no error marker.
    ''' </summary>
    Public Function Localizarfuncionarios(tipobusca As Integer, strbusca As String, tipobase As Integer, strConexao As String, somenteativos As Boolean) As List(Of String)

        Dim Funcionarios As New Dadosfuncionarios
        Dim dset As New DataSet
        Dim dtable As New DataTable

        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

        Dim funcionario As New List(Of String)

        Try
            ' Wrapping the text in % makes LIKE match it anywhere, so "123" becomes "%123%" and
            ' finds "0123" or "41230". A Nothing search text becomes "%%", which matches every
            ' non-null value. Cases 1 and 6 replace this with the plain text for an exact match.
            Dim valorbusca As String = "%" & strbusca & "%"
            Select Case tipobusca
                Case 0
                    strInstrucao = "SELECT * FROM funcionarios where nome like @busca"

                Case 1
                    ' A non-numeric code returns early with two items, "ERRO" and a message,
                    ' before anything is sent to the server.
                    If IsNumeric(strbusca) = False Then
                        funcionario.Add("ERRO")
                        funcionario.Add("Busca por Código deve ser Numérica")
                        Return funcionario
                    Else
                        strInstrucao = "SELECT * FROM funcionarios where codigo = @busca"
                        valorbusca = strbusca
                    End If
                Case 2
                    strInstrucao = "SELECT * FROM funcionarios where telefone like @busca"

                Case 3
                    ' cpf and pis are matched as substrings, so a partial number finds every
                    ' record that contains it.
                    strInstrucao = "SELECT * FROM funcionarios where cpf like @busca"

                Case 4
                    strInstrucao = "SELECT * FROM funcionarios where pis like @busca"

                Case 5
                    strInstrucao = "SELECT *  FROM funcionarios where barras like @busca"

                Case 6
                    'Localizar por número de banco / STR Banco é o numero do Banco
                    strInstrucao = "SELECT *  FROM funcionarios where banco = @busca"
                    ' Nothing becomes an empty string here, so banco is compared with "".
                    valorbusca = If(strbusca, String.Empty)

            End Select

            ' A single @busca parameter serves every option, and it is bound on both commands
            ' before the backend is chosen.
            comando.Parameters.AddWithValue("@busca", valorbusca)
            comandomysql.Parameters.AddWithValue("@busca", valorbusca)

            ' Appending with AND works because each option's statement already has a WHERE clause.
            If somenteativos Then
                strInstrucao = strInstrucao & " AND ativo <> '0'"
            End If

            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If

            ' The column order here differs from the 68-item lists: nome comes first and codigo
            ' second.
            For Each dr As DataRow In dtable.Rows
                funcionario.Add(dr("nome").ToString)
                funcionario.Add(dr("codigo").ToString)
                funcionario.Add(dr("telefone").ToString)
                funcionario.Add(dr("cpf").ToString)
                funcionario.Add(dr("pis").ToString)
                funcionario.Add(dr("barras").ToString)
                funcionario.Add(dr("banco").ToString)
            Next

            Return funcionario

        Catch ex As Exception
            ' Returns the list built so far, which is usually empty, so an empty result can mean
            ' either no match or a failure.
            Return funcionario
        End Try

    End Function
    ''' <summary>
    ''' Finds records with exactly the given cpf and returns the 68-item block of the first one
    ''' whose codigo differs from codigoignora; an empty codigoignora excludes nothing. When no row
    ''' qualifies the result is "NAOENCONTRADO" followed by the cpf, and an exception gives "ERRO",
    ''' the message and the number. For example, if codigoignora is "7" and rows 7 and 12 share the
    ''' cpf, row 12 is returned; if only row 7 has it, the result is NAOENCONTRADO.
    ''' </summary>
    Public Function Retornadadosfuncionariosviacpf(cpf As String, tipobase As Integer, strConexao As String, codigoignora As String) As List(Of String)
        Try
            Dim conexao As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conexao)

            Dim conexaomysql As New MySqlConnection(strConexao)
            Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

            Dim dtable As New DataTable
            Dim dset As New DataSet

            ' Exact comparison, and Nothing is sent as an empty string, which matches rows whose
            ' cpf is empty.
            strInstrucao = "SELECT * FROM funcionarios where cpf = @cpf"
            comando.Parameters.AddWithValue("@cpf", If(cpf, String.Empty))
            comandomysql.Parameters.AddWithValue("@cpf", If(cpf, String.Empty))

            ' Same numeric backend choice as the other methods.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If
            ' No rows at all, so the method returns at once with the cpf echoed back as the second
            ' item.
            If dtable.Rows.Count = 0 Then
                Dim dadosfuncionarios As New List(Of String)
                dadosfuncionarios.Add("NAOENCONTRADO")
                dadosfuncionarios.Add(cpf)
                Return dadosfuncionarios
            End If
            Dim dadosfuncionarios2 As New List(Of String)
            For Each dr As DataRow In dtable.Rows

                Dim aceita As Boolean = True
                Dim coditem = dr("codigo").ToString
                ' codigoignora is compared as text with the row's codigo text, so "07" does not
                ' skip the row whose code is 7. A Nothing codigoignora equals "" in VB and
                ' excludes nothing.
                If codigoignora = "" Then

                Else
                    If codigoignora = coditem Then
                        aceita = False
                    End If
                End If
                If aceita = False Then Continue For

                dadosfuncionarios2.Add(dr("codigo").ToString)
                dadosfuncionarios2.Add(dr("datacadastro").ToString())
                dadosfuncionarios2.Add(dr("barras").ToString())
                dadosfuncionarios2.Add(dr("nome").ToString)
                dadosfuncionarios2.Add(dr("cpf").ToString)
                dadosfuncionarios2.Add(dr("rg").ToString)
                dadosfuncionarios2.Add(dr("cargo").ToString)
                dadosfuncionarios2.Add(dr("setor").ToString)
                dadosfuncionarios2.Add(dr("nascimento").ToString)
                dadosfuncionarios2.Add(dr("ctps").ToString)
                ' Same flag rule as the other record lists.
                Select Case dr("ativo").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios2.Add("1")
                    Case Else
                        dadosfuncionarios2.Add("0")
                End Select
                dadosfuncionarios2.Add(dr("cep").ToString)
                dadosfuncionarios2.Add(dr("estado").ToString)
                dadosfuncionarios2.Add(dr("logradouro").ToString)
                dadosfuncionarios2.Add(dr("numero").ToString)
                dadosfuncionarios2.Add(dr("complemento").ToString)
                dadosfuncionarios2.Add(dr("municipio").ToString)
                dadosfuncionarios2.Add(dr("codmunicipio").ToString)
                dadosfuncionarios2.Add(dr("bairro").ToString)
                dadosfuncionarios2.Add(dr("banco").ToString)
                dadosfuncionarios2.Add(dr("codigobanco").ToString)
                dadosfuncionarios2.Add(dr("agencia").ToString)
                dadosfuncionarios2.Add(dr("conta").ToString)
                dadosfuncionarios2.Add(dr("operacao").ToString)
                dadosfuncionarios2.Add(dr("salario").ToString)
                Select Case dr("demitido").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios2.Add("1")
                    Case Else
                        dadosfuncionarios2.Add("0")
                End Select
                dadosfuncionarios2.Add(dr("datademitido").ToString)
                dadosfuncionarios2.Add(dr("PIS").ToString)
                dadosfuncionarios2.Add(dr("PASEP").ToString)
                dadosfuncionarios2.Add(dr("conjuge").ToString)
                dadosfuncionarios2.Add(dr("nascimento2").ToString)
                dadosfuncionarios2.Add(dr("filhos").ToString)
                dadosfuncionarios2.Add(dr("nomefilho").ToString)
                dadosfuncionarios2.Add(dr("telefone").ToString)
                dadosfuncionarios2.Add(dr("celular").ToString)
                dadosfuncionarios2.Add(dr("email").ToString)
                dadosfuncionarios2.Add(dr("email2").ToString)
                Select Case dr("he01").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios2.Add("1")
                    Case Else
                        dadosfuncionarios2.Add("0")
                End Select
                dadosfuncionarios2.Add(dr("iniciohe01").ToString)
                dadosfuncionarios2.Add(dr("fimhe01").ToString)
                Select Case dr("he02").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios2.Add("1")
                    Case Else
                        dadosfuncionarios2.Add("0")
                End Select
                dadosfuncionarios2.Add(dr("iniciohe02").ToString)
                dadosfuncionarios2.Add(dr("fimhe02").ToString)
                Select Case dr("he03").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios2.Add("1")
                    Case Else
                        dadosfuncionarios2.Add("0")
                End Select
                dadosfuncionarios2.Add(dr("iniciohe03").ToString)
                dadosfuncionarios2.Add(dr("fimhe03").ToString)
                Select Case dr("he04").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios2.Add("1")
                    Case Else
                        dadosfuncionarios2.Add("0")
                End Select
                dadosfuncionarios2.Add(dr("iniciohe04").ToString)
                dadosfuncionarios2.Add(dr("fimhe04").ToString)
                dadosfuncionarios2.Add(dr("percentual01").ToString)
                dadosfuncionarios2.Add(dr("percentual02").ToString)
                dadosfuncionarios2.Add(dr("percentual03").ToString)
                dadosfuncionarios2.Add(dr("percentual04").ToString)
                dadosfuncionarios2.Add(dr("codexterno").ToString)
                Select Case dr("afastado").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios2.Add("1")
                    Case Else
                        dadosfuncionarios2.Add("0")
                End Select
                dadosfuncionarios2.Add(dr("dataafastado").ToString)
                dadosfuncionarios2.Add(dr("motivoafastado").ToString)
                dadosfuncionarios2.Add(dr("codempresa").ToString)
                dadosfuncionarios2.Add(dr("cargahoraria").ToString)
                dadosfuncionarios2.Add(dr("preassinalado").ToString)
                Select Case dr("vale").ToString()
                    Case "True", "1", "-1"
                        dadosfuncionarios2.Add("1")

                    Case Else
                        dadosfuncionarios2.Add("0")
                End Select
                dadosfuncionarios2.Add(dr("folga").ToString)
                dadosfuncionarios2.Add(dr("periculosidade").ToString)
                dadosfuncionarios2.Add(dr("insalubridade").ToString)
                dadosfuncionarios2.Add(dr("tiposalario").ToString)
                dadosfuncionarios2.Add(dr("jornada").ToString)
                dadosfuncionarios2.Add(dr("obs").ToString)
                dadosfuncionarios2.Add(dr("impressaodigital").ToString)

                ' Returns the 68 items of the first row whose code is not codigoignora. Which row
                ' comes first is up to the server, since the query has no ORDER BY.
                Return dadosfuncionarios2
            Next
            ' Reached when every matching row was skipped, so every row carrying this cpf had
            ' codigoignora's code. The result matches the no-rows case.
            Dim dadosfuncionarios4 As New List(Of String)
            dadosfuncionarios4.Add("NAOENCONTRADO")
            dadosfuncionarios4.Add(cpf)
            Return dadosfuncionarios4
        Catch ex As Exception
            ' Three-item error form, the same as the other record lists.
            Dim Dados As New List(Of String)
            Dados.Add("ERRO")
            Dados.Add(Err.Description)
            Dados.Add(Err.Number)
            Return Dados
        End Try

    End Function

    ''' <summary>
    ''' Returns the number of rows in funcionarios, or -1 when an exception occurs. COUNT yields one
    ''' row, so the loop below returns on its first pass. VB converts the "-1" strings to the
    ''' Integer -1 when they are returned.
    ''' </summary>
    Public Function retornatotalfuncionarioscadastrados(tipobase As Integer, strConexao As String) As Integer
        Dim dtable As New DataTable
        Dim dset As New DataSet

        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)
        Try
            strInstrucao = "SELECT COUNT(codigo) FROM funcionarios"

            ' Backend chosen by the numeric value of tipobase.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If
            For Each dr As DataRow In dtable.Rows
                ' Guards against a NULL, whose text is "". COUNT itself gives 0 on an empty table.
                If dr(0).ToString = "" Then
                    Return 0
                End If
                ' Parsed from the text form, so "152" gives 152. A count above the Integer range
                ' throws OverflowException, which the Catch turns into -1.
                Return Convert.ToInt32(dr(0).ToString)
            Next

            ' Reached only if the result had no rows.
            Return "-1"
        Catch ex As Exception
            Dim aviso = Err.Description & " " & Err.Number
            Return "-1"
        End Try

    End Function

    ''' <summary>
    ''' Returns the highest codigo in the table, 0 when the table is empty, or -1 on an exception.
    ''' MAX gives one row, which is NULL when there are no rows; ToString turns that into "", and
    ''' the loop maps it to 0. With codes 1, 5 and 9 the result is 9.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradoFuncionarios(tipobase As Integer, strConexao As String) As Integer
        Dim dtable As New DataTable
        Dim dset As New DataSet

        Dim conexao As New SqlConnection(strConexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strConexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)
        Try
            strInstrucao = "SELECT max(codigo) FROM funcionarios"

            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If
            For Each dr As DataRow In dtable.Rows
                ' The empty-table case: NULL from MAX becomes "" and is returned as 0.
                If dr(0).ToString = "" Then
                    Return 0
                End If
                ' Parsed from text, so the value must fit an Integer. Otherwise the parse
                ' exception is caught and -1 is returned.
                Return Convert.ToInt32(dr(0).ToString)
            Next

            Return "-1"
        Catch ex As Exception
            Dim aviso = Err.Description & " " & Err.Number
            Return "-1"
        End Try

    End Function
    ''' <summary>
    ''' Returns the codes of the chosen rows, ordered by nome, each padded with zeros to at least
    ''' eight digits. somenteativos keeps rows whose ativo is exactly '1', which is narrower than
    ''' the ativo &lt;&gt; '0' test used by the other methods. A non-empty setor adds an exact setor
    ''' match. No rows yields a single "NAOENCONTRADO", and an error yields one item that combines
    ''' "ERRO", the number and the message.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradosfuncionarios(tipobase As Integer, strConexao As String, somenteativos As Boolean, setor As String) As List(Of String)
        Try
            Dim conexao As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conexao)

            Dim conexaomysql As New MySqlConnection(strConexao)
            Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

            Dim dtable As New DataTable
            Dim dset As New DataSet
            strInstrucao = "SELECT codigo FROM funcionarios"
            ' @setor is bound even when setor is empty and the statement does not use it; Nothing
            ' is sent as an empty string.
            comando.Parameters.AddWithValue("@setor", If(setor, String.Empty))
            comandomysql.Parameters.AddWithValue("@setor", If(setor, String.Empty))

            ' WHERE is added only when there is a condition. So with somenteativos False and setor
            ' "", the statement is "SELECT codigo FROM funcionarios ORDER BY nome".
            If somenteativos Then
                strInstrucao = strInstrucao & " WHERE ativo ='1' "
                ' VB treats a Nothing setor as equal to "", so it adds no filter.
                If setor <> "" Then
                    strInstrucao = strInstrucao & " AND setor = @setor"
                End If
            Else
                If setor <> "" Then
                    strInstrucao = strInstrucao & " WHERE setor = @setor"
                End If
            End If

            strInstrucao = strInstrucao & " ORDER BY nome"

            ' Backend chosen by the numeric value of tipobase.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If

            ' A list holding only "NAOENCONTRADO" rather than an empty list, so a caller must
            ' check the first item before treating the entries as codes.
            If dtable.Rows.Count = 0 Then
                Dim verificareturno As New List(Of String)
                verificareturno.Add("NAOENCONTRADO")
                Return verificareturno
            End If

            Dim lista As New List(Of String)

            For Each dr As DataRow In dtable.Rows
                Dim codigo = dr("codigo").ToString()
                ' Int converts the text to a number and drops any fraction, and the format pads it
                ' to eight places. So 42 gives "00000042", while 123456789 stays "123456789",
                ' because a format never truncates. A code that is not numeric makes Int throw,
                ' and the call returns the ERRO item.
                lista.Add(Format(Int(codigo), "0000000#"))
            Next

            Return lista
        Catch ex As Exception
            Dim Dados As New List(Of String)
            ' A single item, unlike the three-item error lists elsewhere: "ERRO" directly followed
            ' by the number, then " - " and the message, as in "ERRO5 - …".
            Dados.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return Dados
        End Try

    End Function

    ''' <summary>
    ''' Collects codigo and impressaodigital pairs for active rows as a flat list, where pair k is
    ''' at indexes 2k and 2k+1. The rows can be limited to one codempresa and to a set of setor
    ''' values. Rows whose impressaodigital is blank are skipped. It returns Nothing both when no
    ''' active row matches and on any exception, but an empty list when rows exist and all of them
    ''' are skipped or filtered out.
    ''' </summary>
    Public Function RetornalistaimpressoesativasFuncionarios(codempresa As String, listasetores As List(Of String), filtrasetor As Boolean, tipobase As String, strconexao As String) As List(Of String)

        Dim dtable As New DataTable
        Dim dset As New DataSet

        Dim conexao As New SqlConnection(strconexao)
        Dim comando As New SqlCommand(strInstrucao, conexao)

        Dim conexaomysql As New MySqlConnection(strconexao)
        Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

        Try

            Dim funcionarios As New List(Of String)

            ' VB treats a Nothing codempresa as equal to "" here, so it also means no codempresa
            ' filter.
            If codempresa = "" Then
                strInstrucao = "SELECT codigo , impressaodigital, setor FROM funcionarios WHERE ativo <> '0'"
            Else
                strInstrucao = "SELECT codigo , impressaodigital, setor FROM funcionarios WHERE ativo <> '0' and codempresa = @codempresa"
                ' The parameter is bound only when the statement uses it.
                comando.Parameters.AddWithValue("@codempresa", codempresa)
                comandomysql.Parameters.AddWithValue("@codempresa", codempresa)
            End If

            ' tipobase is a String here, so only the exact text "2" selects MySQL.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If

            ' Returns Nothing rather than an empty list, so callers must test for Nothing as well
            ' as for Count 0.
            If dtable.Rows.Count = 0 Then
                Return Nothing
            End If
            For Each dr As DataRow In dtable.Rows
                Dim digital = dr("impressaodigital").ToString()

                ' Trim makes a value made only of spaces count as blank, but the stored value is
                ' added untrimmed.
                If digital.Trim = "" Then
                    Continue For
                End If
                ' Without filtrasetor, listasetores is never read and may be Nothing. With
                ' filtrasetor it must be a list; otherwise the NullReferenceException lands in the
                ' Catch and Nothing comes back.
                If filtrasetor = False Then
                    funcionarios.Add(dr("codigo").ToString)
                    funcionarios.Add(digital)
                Else
                    Dim setor As String = dr("setor").ToString()
                    For k = 0 To listasetores.Count - 1
                        Dim setorlista As String = listasetores(k)

                        ' Both sides are trimmed, so a list entry " A " matches a stored "A". A
                        ' row with a blank setor never matches and is left out when filtering.
                        If setor.Trim <> "" Then
                            If setor.Trim = setorlista.Trim Then
                                funcionarios.Add(dr("codigo").ToString)
                                funcionarios.Add(digital)
                                ' Stops at the first matching entry, so a setor listed twice still
                                ' adds the pair only once.
                                Exit For
                            End If
                        End If


                    Next
                End If

            Next

            Return funcionarios
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Chooses its query the same way as Retornadadosfuncionarios but returns the DataTable itself,
    ''' with three extra empty columns: HTML as String, and Inicio and Fim as DateTime. No return
    ''' type is declared, so the result is typed Object and callers must cast it. Any exception
    ''' returns Nothing.
    ''' </summary>
    Public Function Carregalistafuncionarios(codigofuncionario As String, tipobase As Integer, strConexao As String, buscaporbarras As Boolean, somenteativos As Boolean)
        Try
            Dim conexao As New SqlConnection(strConexao)
            Dim comando As New SqlCommand(strInstrucao, conexao)

            Dim conexaomysql As New MySqlConnection(strConexao)
            Dim comandomysql As New MySqlCommand(strInstrucao, conexaomysql)

            Dim dtable As New DataTable
            Dim dset As New DataSet
            ' Same branch rule: only a non-empty numeric value searches by codigo or barras.
            ' Anything else loads all rows, ordered by nome only when somenteativos is True.
            If codigofuncionario <> "" And IsNumeric(codigofuncionario) Then
                If buscaporbarras = False Then
                    strInstrucao = "SELECT * FROM funcionarios where codigo = @codigofuncionario "
                Else
                    strInstrucao = "SELECT * FROM funcionarios where barras = @codigofuncionario "
                End If
                comando.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                comandomysql.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
                If somenteativos Then
                    strInstrucao = strInstrucao & " AND ativo <> '0'"
                End If
            Else
                strInstrucao = "SELECT * FROM funcionarios "
                If somenteativos Then
                    strInstrucao = strInstrucao & " WHERE ativo <> '0' ORDER BY nome"
                End If
            End If

            ' Backend chosen by the numeric value of tipobase.
            If tipobase = "2" Then
                comandomysql.CommandText = strInstrucao
                comandomysql.Connection = conexaomysql

                conexaomysql.Open()

                Dim adapter As New MySqlDataAdapter(comandomysql)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexaomysql.Close()
            Else


                comando.CommandText = strInstrucao
                comando.Connection = conexao

                conexao.Open()

                Dim adapter As New SqlDataAdapter(comando)

                adapter.Fill(dset)
                dtable = dset.Tables(0)

                conexao.Close()
            End If
            ' These columns are added after Fill, so they start as DBNull in every row and exist
            ' only in this in-memory table, not in funcionarios.
            Dim colunahtml = New DataColumn("HTML", GetType(String))
            Dim colunainicio = New DataColumn("Inicio", GetType(DateTime))
            Dim colunafim = New DataColumn("Fim", GetType(DateTime))
            dtable.Columns.Add(colunahtml)
            dtable.Columns.Add(colunainicio)
            dtable.Columns.Add(colunafim)

            Return dtable

        Catch ex As Exception
            ' Any failure, including a failed Open or Fill, gives Nothing.
            Return Nothing
        End Try

    End Function


End Class
