Imports zalratec


''' <summary>
''' Reads and writes the offline SQLite bases: the cnpjs table through
''' strConexaobasesdedadosSQLiteFIXA, and users, employees and tables built per CNPJ through
''' strConexaobasesdedadosSQLite. Each method opens its own connection, runs one statement and
''' closes it. Records travel as flat List(Of String) with a fixed slot per column, and most
''' failures come back as an "ERRO" list, an error string or False rather than as exceptions.
''' </summary>
Public Class DadosLocalDBLite


    ''' <summary>
    ''' Shared by Retornadadosfuncionarios, RetornalistaimpressoesativasFuncionarios and
    ''' Retornadadosusuarios. Each sets it fully before use, so nothing carries over between calls,
    ''' but two calls running at once on one instance would overwrite each other's statement.
    ''' </summary>
    Dim strInstrucao As String = String.Empty

    Dim Configuracoes As New Dadosconfiguracoes

    ''' <summary>
    ''' There is no Try here: an error opening the base or inserting reaches the caller as an
    ''' exception, and otherwise the result is always "1". codigo is not given, so SQLite numbers
    ''' the row through the INTEGER PRIMARY KEY. Apostrophes in the CNPJ become spaces before it is
    ''' stored.
    ''' </summary>
    Function GravarCNPJemuso(CNPJ As String, RazaoSocial As String) As String

        ' insere o cnpj e razaosocial ativo '

        Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLiteFIXA())
        conn.Open()
        Dim cmd As SQLite.SQLiteCommand
        cmd = conn.CreateCommand
        cmd.CommandText = "INSERT INTO cnpjs(cnpj,razaosocial)  VALUES (@cnpj, @razaosocial)"
        cmd.Parameters.AddWithValue("@cnpj", CNPJ.Replace("'", " "))
        cmd.Parameters.AddWithValue("@razaosocial", RazaoSocial)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        conn.Close()


        Return "1"

    End Function
    ''' <summary>
    ''' Builds an offline base holding the cnpjs, funcionarios, usuarios and inseridos tables.
    ''' Returns False only when the file is missing after creation; errors in deleting, creating,
    ''' opening or copying throw.
    ''' </summary>
    Function CriarBasedeDadosOffline(CNPJ As String, StrConexaoclientesuso As String, baseprincipal As Boolean) As Boolean

        ' Formatting is stripped so the file name uses digits only: "11.222.333/0001-44" becomes
        ' "11222333000144" and the file baseoffline11222333000144.sqlite in the program folder.
        CNPJ = CNPJ.Replace(".", "")
        CNPJ = CNPJ.Replace("/", "")
        CNPJ = CNPJ.Replace("\", "")
        CNPJ = CNPJ.Replace("-", "")


        CNPJ = CNPJ.Trim

        Dim basedados As String = App_Path() & "baseoffline" & CNPJ & ".sqlite"

        ' localiza o arquivo caso exista e exclui primeiro '


        If baseprincipal Then

            ' The main base always uses the fixed name, and an existing main file is not deleted
            ' first.
            basedados = App_Path() + "baseoffline.sqlite"

        Else

            ' A per-CNPJ rebuild deletes the old .sqlite and, only when that existed, the .db of
            ' the same name, so the new base starts with empty tables.
            If ArquivoExiste(basedados) Then

                FileSystem.Kill(basedados)

                Dim basedados01 As String = App_Path() & "baseoffline" & CNPJ & ".db"

                If ArquivoExiste(basedados01) Then

                    FileSystem.Kill(basedados01)

                End If

            End If


        End If


        ' cria o arquivo para uso com a database simples '
        SQLite.SQLiteConnection.CreateFile(basedados)

        If baseprincipal Then

            CNPJ = ""

        End If

        ' The cleaned CNPJ is used here, so the connection must point to the file just created
        ' under that name.
        Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
        conn.Open()

        Dim sql As String

        ' IF NOT EXISTS makes each CREATE harmless on a base that already has the table.
        ' cnpjs.codigo is an INTEGER PRIMARY KEY, which lets GravarCNPJemuso insert without a
        ' code.
        sql = "CREATE TABLE IF NOT EXISTS ""cnpjs"" (" &
          vbTab & """codigo""" & vbTab & "INTEGER," &
          vbTab & """cnpj""" & vbTab & "TEXT," &
          vbTab & """razaosocial""" & vbTab & "TEXT," &
          vbTab & "PRIMARY KEY(""codigo""))"

        Dim cmd01 As New SQLite.SQLiteCommand(sql, conn)
        cmd01.ExecuteNonQuery()


        ' Yes/no columns such as ativo, demitido, he01 to he04, afastado and vale are int, but the
        ' readers below also accept the text "True". The inserts name every column, so the column
        ' order here need not match the 68-slot order of the lists.
        sql = "CREATE TABLE IF NOT EXISTS ""funcionarios"" ( ""codigo"" INTEGER, " &
 " ""datacadastro"" TEXT," & vbCrLf &
  "  ""barras"" TEXT," & vbCrLf &
  "  ""nome"" TEXT," & vbCrLf &
  "  ""cpf"" TEXT," & vbCrLf &
  "  ""rg"" TEXT," & vbCrLf &
  "  ""cargo"" TEXT," & vbCrLf &
  "  ""setor"" TEXT," & vbCrLf &
  "  ""nascimento"" TEXT," & vbCrLf &
  "  ""ctps"" TEXT," & vbCrLf &
  "  ""ativo"" int DEFAULT NULL," & vbCrLf &
  "  ""cep"" TEXT," & vbCrLf &
  "  ""estado"" TEXT," & vbCrLf &
  "  ""logradouro"" TEXT," & vbCrLf &
  "  ""numero"" TEXT," & vbCrLf &
  "  ""complemento"" TEXT," & vbCrLf &
  "  ""bairro"" TEXT," & vbCrLf &
  "  ""municipio"" TEXT," & vbCrLf &
  "  ""codmunicipio"" TEXT," & vbCrLf &
  "  ""banco"" TEXT," & vbCrLf &
  "  ""codigobanco"" TEXT," & vbCrLf &
  "  ""agencia"" TEXT," & vbCrLf &
  "  ""conta"" TEXT," & vbCrLf &
  "  ""operacao"" TEXT," & vbCrLf &
  "  ""salario"" TEXT," & vbCrLf &
  "  ""demitido"" int DEFAULT NULL," & vbCrLf &
  "  ""datademitido"" TEXT," & vbCrLf &
  "  ""PIS"" TEXT," & vbCrLf &
  "  ""PASEP"" TEXT," & vbCrLf &
  "  ""conjuge"" TEXT," & vbCrLf &
  "  ""nascimento2"" TEXT," & vbCrLf &
  "  ""filhos"" TEXT," & vbCrLf &
  "  ""nomefilho"" TEXT," & vbCrLf &
  "  ""telefone"" TEXT," & vbCrLf &
  "  ""celular"" TEXT," & vbCrLf &
  "  ""email"" TEXT," & vbCrLf &
  "  ""email2"" TEXT," & vbCrLf &
  "  ""he01"" int DEFAULT NULL," & vbCrLf &
  "  ""iniciohe01"" TEXT," & vbCrLf &
  "  ""fimhe01"" TEXT," & vbCrLf &
  "  ""he02"" int DEFAULT NULL," & vbCrLf &
  "  ""iniciohe02"" TEXT," & vbCrLf &
  "  ""fimhe02"" TEXT," & vbCrLf &
  "  ""he03"" int DEFAULT NULL," & vbCrLf &
  "  ""iniciohe03"" TEXT," & vbCrLf &
  "  ""fimhe03"" TEXT," & vbCrLf &
  "  ""he04"" int DEFAULT NULL," & vbCrLf &
  "  ""iniciohe04"" TEXT," & vbCrLf &
  "  ""fimhe04"" TEXT," & vbCrLf &
  "  ""percentual01"" TEXT," & vbCrLf &
  "  ""percentual02"" TEXT," & vbCrLf &
  "  ""percentual03"" TEXT," & vbCrLf &
  "  ""percentual04"" TEXT," & vbCrLf &
  "  ""codexterno"" TEXT," & vbCrLf &
  "  ""afastado"" int DEFAULT NULL," & vbCrLf &
  "  ""dataafastado"" TEXT," & vbCrLf &
  "  ""motivoafastado"" TEXT," & vbCrLf &
  "  ""codempresa"" TEXT," & vbCrLf &
  "  ""cargahoraria"" TEXT," & vbCrLf &
  "  ""preassinalado"" int DEFAULT NULL," & vbCrLf &
  "  ""vale"" int DEFAULT NULL," & vbCrLf &
  "  ""folga"" TEXT," & vbCrLf &
  "  ""periculosidade"" TEXT," & vbCrLf &
  "  ""insalubridade"" TEXT," & vbCrLf &
  "  ""tiposalario"" int DEFAULT NULL," & vbCrLf &
  "  ""jornada"" TEXT," & vbCrLf &
  "  ""obs"" TEXT," & vbCrLf &
  "  ""impressaodigital"" TEXT, PRIMARY KEY(""codigo"")) "

        Dim cmd02 As New SQLite.SQLiteCommand(sql, conn)
        cmd02.ExecuteNonQuery()


        ' codigo is the primary key, so adding a user whose code is already in the table fails and
        ' AdicionarUsuarioOffline reports the error.
        sql = "CREATE TABLE IF NOT EXISTS ""usuarios"" ( " & " ""codigo"" int(11) DEFAULT NULL," & vbCrLf &
  "  ""datacadastro"" TEXT," & vbCrLf &
  "  ""nome"" TEXT," & vbCrLf &
  "  ""cpf"" TEXT," & vbCrLf &
  "  ""codexterno"" TEXT," & vbCrLf &
  "  ""nascimento"" TEXT," & vbCrLf &
  "  ""ativo"" INTEGER," & vbCrLf &
  "  ""expiracao"" TEXT," & vbCrLf &
  "  ""pass"" TEXT, PRIMARY KEY(""codigo""))"


        Dim cmd03 As New SQLite.SQLiteCommand(sql, conn)
        cmd03.ExecuteNonQuery()

        ' codigo is the INTEGER PRIMARY KEY; DadosInseridosOffline passes it explicitly, normally
        ' the highest code plus one.
        sql = "CREATE TABLE IF NOT EXISTS ""inseridos"" ( " & " ""codigo"" INTEGER," & vbCrLf &
  "  ""data"" TEXT," & vbCrLf &
  "  ""hora"" TEXT," & vbCrLf &
  "  ""codigofuncionario"" TEXT," & vbCrLf &
  "  ""motivo"" TEXT," & vbCrLf &
  "  ""origem"" INTEGER, PRIMARY KEY(""codigo""))"


        Dim cmd04 As New SQLite.SQLiteCommand(sql, conn)
        cmd04.ExecuteNonQuery()


        conn.Close()


        If Not ArquivoExiste(basedados) Then

            Return False

        End If

        ' A per-CNPJ base also seeds the main files: it is copied to baseoffline.sqlite only while
        ' that file is missing, and its .db to baseoffline.db the same way. FileCopy throws when
        ' the source .db does not exist.
        If baseprincipal = False Then

            Dim basedados2 As String = App_Path() & "baseoffline.sqlite"

            If ArquivoExiste(basedados2) = False Then

                FileSystem.FileCopy(basedados, basedados2)

            End If

            Dim basedados01 As String = App_Path() & "baseoffline.db"

            If ArquivoExiste(basedados01) = False Then

                FileSystem.FileCopy(basedados.Replace(".sqlite", ".db"), basedados01)

            End If


        End If

        Return True

    End Function


    ''' <summary>
    ''' Lists every row of cnpjs in the fixed base, three slots per row: codigo, cnpj, razaosocial.
    ''' The CNPJ argument is used only when the main base has to be built.
    ''' </summary>
    Function RetornaDadosCNPJsCadastrados(CNPJ As String) As List(Of String)


        Dim conn As SQLite.SQLiteConnection = Nothing

        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            conn = New SQLite.SQLiteConnection(strConexaobasesdedadosSQLiteFIXA())
            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand

            cmd.CommandText = "SELECT * FROM cnpjs"


            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            Dim strRetorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                strRetorno.Add(row("codigo").ToString) ' 0 codigo'
                strRetorno.Add(row("cnpj").ToString)  ' 1 cnpj'
                strRetorno.Add(row("razaosocial").ToString)  ' 2 razaosocial'

            Next

            Return strRetorno

        Catch ex As Exception

            If conn IsNot Nothing Then conn.Close()

            ' When Err.Number is 5, the main base is built with CriarBasedeDadosOffline and the
            ' read is tried again; if building returns False, or for any other number, the
            ' three-item error list is returned.
            Select Case Err.Number

                Case 5
                    If CriarBasedeDadosOffline(CNPJ, strConexaobasesdedadosSQLiteFIXA(), True) Then

                        Return RetornaDadosCNPJsCadastrados(CNPJ)

                    Else

                        Dim strretorno101 As New List(Of String)

                        strretorno101.Add("ERRO")
                        strretorno101.Add(Err.Description)
                        strretorno101.Add(Err.Number)

                        Return strretorno101

                    End If


                Case Else

                    Dim strretorno As New List(Of String)

                    strretorno.Add("ERRO")
                    strretorno.Add(Err.Description)
                    strretorno.Add(Err.Number)

                    Return strretorno


            End Select

        End Try



    End Function

    ''' <summary>
    ''' Only razaosocial changes, on the row found by codigo. A code that CInt cannot convert lands
    ''' in the Catch, and the message is cut to its first 100 characters.
    ''' </summary>
    Function AlterarCNPJemuso(codigo As String, razaosocial As String, CNPJ As String) As String

        Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLiteFIXA())
        Try

            conn.Open()
            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "UPDATE cnpjs SET razaosocial = @razaosocial Where codigo = @codigo"
            cmd.Parameters.AddWithValue("@codigo", CInt(codigo))
            cmd.Parameters.AddWithValue("@razaosocial", razaosocial)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()

            Return "1"


        Catch ex As Exception

            conn.Close()

            Return "ERRO: Atualizando CNPJ em USO: " & Mid(Err.Description, 1, 100)

        End Try

    End Function

    ''' <summary>
    ''' Looks up one registered CNPJ by exact text, as it was stored by GravarCNPJemuso. The first
    ''' match returns three slots; no match returns Nothing, so callers must test for Nothing as
    ''' well as for "ERRO" in slot 0.
    ''' </summary>
    Function RetornaDadosCNPJCadastrado(CNPJ As String) As List(Of String)


        Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLiteFIXA())
        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand

            cmd.CommandText = "SELECT * FROM cnpjs WHERE cnpj = @cnpj"
            cmd.Parameters.AddWithValue("@cnpj", CNPJ)


            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            Dim strRetorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                strRetorno.Add(row("codigo").ToString) ' 0 codigo'
                strRetorno.Add(row("cnpj").ToString)  ' 1 cnpj'
                strRetorno.Add(row("razaosocial").ToString)  ' 2 razaosocial'


                Return strRetorno

            Next

            Return Nothing

        Catch ex As Exception

            conn.Close()


            Dim strRetorno101 As New List(Of String)

            strRetorno101.Add("ERRO")
            strRetorno101.Add(Err.Description)
            strRetorno101.Add(Err.Number)

            Return strRetorno101

        End Try

    End Function

    ''' <summary>
    ''' Nine slots per user: codigo, nome, datacadastro, ativo, nascimento, codexterno, cpf,
    ''' expiracao and pass. Unlike Retornadadosusuarios, pass is returned as stored, not decrypted.
    ''' </summary>
    Function CarregalistausuariosofflineSQLITE(CNPJ As String) As List(Of String)

        Dim strRetorno As New List(Of String)

        Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand

            cmd.CommandText = "SELECT * FROM usuarios"

            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()


            Dim retorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                retorno.Add(row("codigo").ToString) ' 0 codigo'
                retorno.Add(row("nome").ToString)  ' 1 nome'
                retorno.Add(row("datacadastro").ToString)  ' 2 datacadastro'
                ' Anything but "0" counts as active, including a NULL column read as "", so users
                ' added by AdicionarUsuarioOffline, which sets no ativo, come back as "1".
                If row("ativo").ToString <> "0" Then

                    retorno.Add("1") ' 3 ativo'

                Else

                    retorno.Add("0") ' 3 ativo'

                End If

                retorno.Add(row("nascimento").ToString) ' 4 nascimento'
                retorno.Add(row("codexterno").ToString) ' 5 codexterno'
                retorno.Add(row("cpf").ToString)
                ' Slashes are removed, so a stored dd/MM/yyyy value comes back as ddMMyyyy.
                retorno.Add(row("expiracao").ToString.Replace("/", ""))
                Dim pass As String = row("pass").ToString
                retorno.Add(pass)

            Next

            Return retorno

        Catch ex As Exception

            conn.Close()

            Dim strRetorno101 As New List(Of String)

            strRetorno101.Add("ERRO")
            strRetorno101.Add(Err.Description)
            strRetorno101.Add(Err.Number)

            Return strRetorno101

        End Try

    End Function


    ''' <summary>
    ''' Replaces all users of the CNPJ base with the given list, which must use the nine-slot layout
    ''' of CarregalistausuariosofflineSQLITE. Its length must be a multiple of nine; otherwise
    ''' indexing past the end throws, after the table has already been emptied.
    ''' </summary>
    Function AtualizarListadeusuariosOffline(tipobase As String, strconexao As String, CNPJ As String, listausuarioonline As List(Of String)) As String


        ' A three-item list is the "ERRO", description, number result from the source, so it is
        ' returned as one line of text and the local users are left as they are.
        If listausuarioonline.Count = 3 Then

            Return listausuarioonline(0) & " " & listausuarioonline(1) & " " & listausuarioonline(2)

        End If


        ' The table is emptied before inserting, so a failure part way through leaves only the
        ' users added before it.
        If Not ExcluirTodosUsuariosOffline(CNPJ) Then

            Return "ERRO: excluindo usuarios offline"

        End If


        For id As Integer = 0 To listausuarioonline.Count - 1


            ' Only slots 0 (codigo), 1 (nome), 6 (cpf) and 8 (pass) of each user are stored.
            Dim resultado As String = AdicionarUsuarioOffline(
                CNPJ,
                listausuarioonline(id),
                listausuarioonline(id + 1),
            listausuarioonline(id + 6),
            listausuarioonline(id + 8)
                )

            If resultado <> "1" Then

                Return resultado

            End If

            ' Together with Next's own step this moves nine slots: with 18 items, users start at 0
            ' and 9.
            id += 8


        Next


        Return "1"

    End Function

    ''' <summary>
    ''' True also when there was nothing to delete; on failure the error text is read but only False
    ''' is returned.
    ''' </summary>
    Function ExcluirTodosUsuariosOffline(CNPJ As String) As Boolean


        Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
        Try

            conn.Open()
            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "DELETE FROM usuarios"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()

            Return True


        Catch ex As Exception

            conn.Close()

            Dim textoerro = Err.Description

            Return False

        End Try

    End Function


    ''' <summary>
    ''' Empties funcionarios in the CNPJ base, with the same True/False result as
    ''' ExcluirTodosUsuariosOffline.
    ''' </summary>
    Function ExcluirTodosfuncionariosOffline(CNPJ As String) As Boolean

        Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
        Try

            conn.Open()
            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "DELETE FROM funcionarios"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()

            Return True


        Catch ex As Exception

            conn.Close()

            Dim textoerro = Err.Description

            Return False

        End Try

    End Function

    ''' <summary>
    ''' datacadastro is today's date as dd/MM/yyyy; ativo, nascimento, codexterno and expiracao stay
    ''' NULL. pass is stored as given. Errors come back as "ERRO:" followed by the number, " - " and
    ''' the description.
    ''' </summary>
    Function AdicionarUsuarioOffline(CNPJ As String, codigo As String, nome As String, cpf As String, pass As String) As String


        Dim conn As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        Try

            conn.Open()
            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "INSERT INTO usuarios(codigo, datacadastro, nome,cpf, pass)  VALUES (@codigo, @datacadastro, @nome, @cpf, @pass)"
            cmd.Parameters.AddWithValue("@codigo", codigo)
            cmd.Parameters.AddWithValue("@datacadastro", Format(Now, "dd/MM/yyyy"))
            cmd.Parameters.AddWithValue("@nome", nome)
            cmd.Parameters.AddWithValue("@cpf", cpf)
            cmd.Parameters.AddWithValue("@pass", pass)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()

            Return "1"


        Catch ex As Exception

            conn.Close()

            Return "ERRO:" & Err.Number & " - " & Err.Description

        End Try



    End Function

    ''' <summary>
    ''' Inserts one employee from 68 slots in the order Retornadadosfuncionarios returns them, so a
    ''' list read from one base can be written to another. Yes/no slots arriving as "True"/"False"
    ''' are stored as that text, which the reader maps back. A list with fewer than 68 items fails
    ''' inside the Try and returns the "ERRO:" text.
    ''' </summary>
    Function AdicionarFuncionarioOffline(CNPJ As String, listadadosfuncionario As List(Of String)) As String


        Dim conn3 As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        Try

            conn3.Open()
            Dim cmd3 As SQLite.SQLiteCommand
            cmd3 = conn3.CreateCommand


            Dim comando As String =
                "INSERT INTO funcionarios( codigo, datacadastro, " &
                " barras,  " &
                " nome,  " &
                " cpf,  " &
                " rg,  " &
                " cargo,  " &
                " setor,  " &
                " nascimento, " &
                " ctps, " &
                " ativo, " &
                " cep, " &
                " estado, " &
                " logradouro, " &
                " numero, " &
                " complemento, " &
                " municipio, " &
                " codmunicipio, " &
                " bairro, " &
                " banco, " &
                " codigobanco, " &
                " agencia, " &
                " conta, " &
                " operacao, " &
                " salario,  " &
                " demitido, " &
                " datademitido, " &
                " PIS, " &
                " PASEP, " &
                " conjuge, " &
                " nascimento2, " &
                " filhos, " &
                " nomefilho, " &
                " telefone, " &
                " celular, " &
                " email, " &
                " email2 , " &
                " he01, " &
                " iniciohe01, " &
                " fimhe01, " &
                " he02, " &
                " iniciohe02, " &
                " fimhe02, " &
                " he03, " &
                " iniciohe03, " &
                " fimhe03,  " &
                " he04, " &
                " iniciohe04, " &
                " fimhe04, " &
                " percentual01, " &
                " percentual02, " &
                " percentual03, " &
                " percentual04, " &
                " codexterno, " &
                " afastado, " &
                " dataafastado, " &
                " motivoafastado, " &
                " codempresa, " &
                " cargahoraria, " &
                " preassinalado,  " &
                " vale, " &
                "   folga ,  " &
                " periculosidade ,  " &
                " insalubridade, " &
                " tiposalario, " &
                " jornada, " &
                "  obs, " &
                " impressaodigital" &
                ") VALUES ( "

            Dim dados As String = ""

            ' Slots 0 to 66 each add "@pN, " and @p67 closes the list, so the VALUES end in "@p66,
            ' @p67 )" and the 68 parameters line up with the 68 columns named above.
            For ix = 0 To 66

                dados &= "@p" & ix & ", "
                cmd3.Parameters.AddWithValue("@p" & ix, listadadosfuncionario(ix))

            Next

            dados &= "@p67 )"
            cmd3.Parameters.AddWithValue("@p67", listadadosfuncionario(67))

            cmd3.CommandText = comando & dados

            cmd3.ExecuteNonQuery()
            cmd3.Dispose()
            conn3.Close()

            Return "1"


        Catch ex As Exception

            conn3.Close()

            Return "ERRO:" & Err.Number & " - " & Err.Description

        End Try


    End Function

    ''' <summary>
    ''' Writes all 68 slots over the row whose codigo is codigofuncionario. Slot 0 is written too,
    ''' so an employee can be moved to a new code. A code with no row still returns "1"; errors
    ''' start with "ERRO" followed directly by the number.
    ''' </summary>
    Function AtualizarFuncionarioOffline(CNPJ As String, listadadosfuncionario As List(Of String), codigofuncionario As String) As String

        Dim conn As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        Try

            conn.Open()
            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand


            Dim comando As String =
                "UPDATE funcionarios SET " &
                " codigo = @p0, " &
                " datacadastro = @p1 ,  " &
                " barras = @p2, " &
                " nome= @p3,  " &
                " cpf= @p4, " &
                " rg= @p5, " &
                " cargo= @p6, " &
                " setor= @p7, " &
                " nascimento= @p8, " &
                " ctps= @p9, " &
                " ativo= @p10, " &
                " cep= @p11, " &
                " estado= @p12, " &
                " logradouro= @p13, " &
                " numero= @p14, " &
                " complemento= @p15, " &
                " municipio= @p16, " &
                " codmunicipio= @p17, " &
                " bairro= @p18, " &
                " banco= @p19, " &
                " codigobanco= @p20, " &
                " agencia= @p21, " &
                " conta= @p22, " &
                " operacao= @p23, " &
                " salario= @p24,  " &
                " demitido= @p25, " &
                " datademitido= @p26, " &
                " PIS= @p27, " &
                " PASEP= @p28, " &
                " conjuge= @p29, " &
                " nascimento2= @p30, " &
                " filhos= @p31, " &
                " nomefilho= @p32, " &
                " telefone= @p33, " &
                " celular= @p34, " &
                " email= @p35, " &
                " email2= @p36, " &
                " he01= @p37, " &
                " iniciohe01= @p38, " &
                " fimhe01= @p39, " &
                " he02= @p40, " &
                " iniciohe02= @p41, " &
                " fimhe02= @p42, " &
                " he03= @p43, " &
                " iniciohe03= @p44, " &
                " fimhe03= @p45,  " &
                " he04= @p46, " &
                " iniciohe04= @p47, " &
                " fimhe04= @p48, " &
                " percentual01= @p49, " &
                " percentual02= @p50, " &
                " percentual03= @p51, " &
                " percentual04= @p52, " &
                " codexterno= @p53, " &
                " afastado= @p54, " &
                " dataafastado= @p55, " &
                " motivoafastado= @p56, " &
                " codempresa= @p57, " &
                " cargahoraria= @p58, " &
                " preassinalado= @p59,  " &
                " vale= @p60, " &
                "   folga= @p61,  " &
                " periculosidade= @p62,  " &
                " insalubridade= @p63, " &
                " tiposalario= @p64, " &
                " jornada= @p65, " &
                "  obs= @p66, " &
                " impressaodigital= @p67 " &
                " WHERE codigo= @codigofuncionario"

            For ix As Integer = 0 To 67

                cmd.Parameters.AddWithValue("@p" & ix, listadadosfuncionario(ix))

            Next

            cmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)

            cmd.CommandText = comando
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()

            Return "1"

        Catch ex As Exception

            conn.Close()

            Dim textoerro = Err.Description

            Return "ERRO" & Err.Number & " - " & Err.Description

        End Try


    End Function

    ''' <summary>
    ''' Returns the first user with the code in ten slots: 0 to 7 as in Retornadadosusuarios, 8 the
    ''' decrypted password and 9 the password as stored. No row gives "NAOENCONTRADO" and the code;
    ''' a failing Decrypt lands in the Catch and gives the error list.
    ''' </summary>
    Function CarregadadosusuarioofflineSQLITE(CNPJ As String, codigousuario As String) As List(Of String)


        Dim strRetorno As New List(Of String)


        Dim conn As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "SELECT * FROM usuarios WHERE codigo= @codigo"
            cmd.Parameters.AddWithValue("@codigo", codigousuario)

            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            Dim retorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                retorno.Add(row("codigo").ToString) ' 0 codigo'
                retorno.Add(row("nome").ToString)  ' 1 nome'
                retorno.Add(row("datacadastro").ToString)  ' 2 datacadastro'
                If row("ativo").ToString <> "0" Then

                    retorno.Add("1") ' 3 ativo'

                Else

                    retorno.Add("0") ' 3 ativo'

                End If

                retorno.Add(row("nascimento").ToString) ' 4 nascimento'
                retorno.Add(row("codexterno").ToString) ' 5 codexterno'
                retorno.Add(row("cpf").ToString)  ' 6 cpf'
                retorno.Add(row("expiracao").ToString.Replace("/", "")) ' 7 data - expiracao de acesso do usuario'
                Dim pass As String = row("pass").ToString ' 8 password '

                ' An empty stored password puts "123" in slot 8 while slot 9 stays empty.
                If pass <> "" Then


                    retorno.Add(Criptografia.Crypto.Decrypt(pass, "CHAVE_CRIPTOGRAFIA"))

                Else

                    retorno.Add("123")

                End If

                retorno.Add(pass)

                Return retorno

            Next

            Dim retorno01 As New List(Of String)


            retorno01.Add("NAOENCONTRADO")
            retorno01.Add(codigousuario)

            Return retorno01

        Catch ex As Exception

            conn.Close()


            Dim strRetorno101 As New List(Of String)

            strRetorno101.Add("ERRO")
            strRetorno101.Add(Err.Description)
            strRetorno101.Add(Err.Number)

            Return strRetorno101

        End Try

    End Function


    ''' <summary>
    ''' True when at least one user has the code. Errors also give False, so a base that cannot be
    ''' read looks the same as an unknown code.
    ''' </summary>
    Function VerificasecodigoexisteofflineSQLITE(CNPJ As String, codigousuario As String) As Boolean


        Dim conn As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "SELECT * FROM usuarios WHERE codigo= @codigo"
            cmd.Parameters.AddWithValue("@codigo", codigousuario)


            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            If dt.Rows.Count > 0 Then

                Return True

            End If

            Return False

        Catch ex As Exception

            conn.Close()

            Return False

        End Try

    End Function


    ''' <summary>
    ''' Returns 68 slots per employee, in the order Adicionar/AtualizarFuncionarioOffline expect.
    ''' With a code it matches codigo, or barras when buscaporbarras is True; an empty code lists
    ''' all employees.
    ''' </summary>
    Function Retornadadosfuncionarios(codigofuncionario As String, buscaporbarras As Boolean, somenteativos As Boolean, CNPJ As String) As List(Of String)


        Dim conn As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand

            If codigofuncionario <> "" Then

                If buscaporbarras = False Then

                    strInstrucao = "SELECT * FROM funcionarios where codigo = @codigo "

                Else

                    strInstrucao = "SELECT * FROM funcionarios where barras = @codigo "

                End If

                cmd.Parameters.AddWithValue("@codigo", codigofuncionario)


                If somenteativos = True Then

                    ' In SQL a NULL ativo makes the comparison fail, so with somenteativos rows
                    ' with no ativo are left out, while without it they come back as "False".
                    strInstrucao &= " AND ativo <> '0'"

                End If

            Else

                strInstrucao = "SELECT * FROM funcionarios "

                If somenteativos = True Then

                    ' Rows are ordered by nome only on this path; the other queries return them in
                    ' table order.
                    strInstrucao &= " WHERE ativo <> '0' ORDER BY nome"

                End If

            End If


            cmd.CommandText = strInstrucao

            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)

            dt = ds.Tables(0)

            conn.Close()

            Dim retorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                retorno.Add(row("codigo").ToString) ' 0 codigo'
                retorno.Add(row("datacadastro").ToString) '1 datacadastro'

                retorno.Add(row("barras").ToString) ' 2 barras'
                retorno.Add(row("nome").ToString) ' 3 nome'
                retorno.Add(row("cpf").ToString) ' 4 cpf'
                retorno.Add(row("rg").ToString) ' 5 rg'
                retorno.Add(row("cargo").ToString) '6 cargo'
                retorno.Add(row("setor").ToString) '7 setor'
                retorno.Add(row("nascimento").ToString) ' 8 nascimento'
                retorno.Add(row("ctps").ToString) ' 9 ctps'


                ' ativo *** SOMENTE ATIVOS  '

                If somenteativos = True Then

                    ' The query already kept only active rows here, so slot 10 is set to "True"
                    ' without reading the column.
                    retorno.Add("True")

                Else

                    Dim ativo101 As String = row("ativo").ToString

                    ' "True", "1" and "-1" count as yes and everything else, empty included, as
                    ' "False". Slots 25, 37, 40, 43, 46, 54 and 60 use the same mapping, while 59
                    ' (preassinalado) is returned raw.
                    Select Case ativo101

                        Case "True", "1", "-1"

                            retorno.Add("True") ' 10 situacao 

                        Case Else

                            retorno.Add("False") ' 10 situacao

                    End Select

                End If

                retorno.Add(row("cep").ToString) ' 11 cep'

                retorno.Add(row("estado").ToString) ' 12 estado'
                retorno.Add(row("logradouro").ToString) ' 13 logradouro'

                retorno.Add(row("numero").ToString) ' 14 numero'
                retorno.Add(row("complemento").ToString) ' 15 complemento'
                retorno.Add(row("municipio").ToString) '16 municipio'
                retorno.Add(row("codmunicipio").ToString) ' 17 codmunicipio'
                retorno.Add(row("bairro").ToString) '        18 bairro'
                retorno.Add(row("banco").ToString) '      19  banco'
                retorno.Add(row("codigobanco").ToString) ' 20 codigobanco'
                retorno.Add(row("agencia").ToString) '21 agencia'
                retorno.Add(row("conta").ToString) '22 conta'
                retorno.Add(row("operacao").ToString) '23 operacao'
                retorno.Add(row("salario").ToString) '24 salario'


                Dim demitido As String = row("demitido").ToString

                Select Case demitido

                    Case "True", "1", "-1"

                        retorno.Add("True") ' 25 demitido

                    Case Else

                        retorno.Add("False") ' 25 demitido

                End Select

                retorno.Add(row("datademitido").ToString) '26 datademitido
                retorno.Add(row("PIS").ToString) '27 PIS
                retorno.Add(row("PASEP").ToString) '28 PASEP

                retorno.Add(row("conjuge").ToString) '29 conjuge
                retorno.Add(row("nascimento2").ToString) '30 nascimento2

                retorno.Add(row("filhos").ToString) '31 filhos
                retorno.Add(row("nomefilho").ToString) '32 nomefilho
                retorno.Add(row("telefone").ToString) '33 telefone
                retorno.Add(row("celular").ToString) '34 celular
                retorno.Add(row("email").ToString) '35 email
                retorno.Add(row("email2").ToString) '36 email2

                ' ********* H.E. ****'

                Dim he01 = row("he01").ToString
                Select Case he01

                    Case "True", "1", "-1"

                        retorno.Add("True") '37 he01

                    Case Else

                        retorno.Add("False") '37 he01

                End Select

                retorno.Add(row("iniciohe01").ToString) ' 38 iniciohe1
                retorno.Add(row("fimhe01").ToString) ' 39 fimhe1


                Dim he02 = row("he02").ToString
                Select Case he02

                    Case "True", "1", "-1"

                        retorno.Add("True") '40 he02

                    Case Else

                        retorno.Add("False") '40 he02

                End Select

                retorno.Add(row("iniciohe02").ToString) '41 iniciohe2
                retorno.Add(row("fimhe02").ToString) '42 fimhe2


                Dim he03 = row("he03").ToString
                Select Case he03

                    Case "True", "1", "-1"

                        retorno.Add("True") '43 he03

                    Case Else

                        retorno.Add("False") ' 43 he03

                End Select

                retorno.Add(row("iniciohe03").ToString) '44 iniciohe3
                retorno.Add(row("fimhe03").ToString) '45 fimhe3


                Dim he04 = row("he04").ToString
                Select Case he04

                    Case "True", "1", "-1"

                        retorno.Add("True") ' 46 he04

                    Case Else

                        retorno.Add("False") '46 he04

                End Select

                retorno.Add(row("iniciohe04").ToString) '47 iniciohe4
                retorno.Add(row("fimhe04").ToString) '48 fimhe4

                ' PERCENTUAL DE HORAS EXTRAS '

                retorno.Add(row("percentual01").ToString) '49 percentual01
                retorno.Add(row("percentual02").ToString) '50 percentual02
                retorno.Add(row("percentual03").ToString) '51 percentual03
                retorno.Add(row("percentual04").ToString) '52 percentual04 

                retorno.Add(row("codexterno").ToString) '53 codexterno


                Dim afastado As String = row("afastado").ToString

                Select Case afastado

                    Case "True", "1", "-1"

                        retorno.Add("True") '54 afastado

                    Case Else

                        retorno.Add("False") '54 afastado

                End Select


                retorno.Add(row("dataafastado").ToString) '55 dataafastado
                retorno.Add(row("motivoafastado").ToString) '56 motivoafastado
                retorno.Add(row("codempresa").ToString) ' 57 codempresa
                retorno.Add(row("cargahoraria").ToString) ' 58 cargahoraria
                retorno.Add(row("preassinalado").ToString) ' 59 preassinalado


                Dim vale As String = row("vale").ToString

                Select Case vale

                    Case "True", "1", "-1"

                        retorno.Add("True") '60 vale

                    Case Else

                        retorno.Add("False") '60 vale

                End Select

                retorno.Add(row("folga").ToString) ' 61  folga 
                retorno.Add(row("periculosidade").ToString) ' 62  periculosidade

                retorno.Add(row("insalubridade").ToString) ' 63   insalubridade

                retorno.Add(row("tiposalario").ToString) ' 64  tiposalario
                retorno.Add(row("jornada").ToString) ' 65  jornada
                retorno.Add(row("obs").ToString) ' 66 obs
                retorno.Add(row("impressaodigital").ToString) ' 67 impressao digital

            Next

            Return retorno

        Catch ex As Exception

            conn.Close()

            Dim strRetorno101 As New List(Of String)

            strRetorno101.Add("ERRO")
            strRetorno101.Add(Err.Description)
            strRetorno101.Add(Err.Number)

            Return strRetorno101


        End Try

    End Function

    Function Verificasecodigofuncionarioexiste(CNPJ As String, codigousuario As String) As Boolean


        Dim conn As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand

            cmd.CommandText = "SELECT * FROM funcionarios WHERE codigo= @codigo"
            cmd.Parameters.AddWithValue("@codigo", codigousuario)

            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            If dt.Rows.Count > 0 Then

                Return True

            End If

            Return False

        Catch ex As Exception

            conn.Close()

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Returns pairs of codigo and impressaodigital for active employees with a non-blank
    ''' fingerprint, optionally limited to one codempresa and to the setores listed. Opening and
    ''' querying sit outside the Try, so those errors throw to the caller.
    ''' </summary>
    Function RetornalistaimpressoesativasFuncionarios(codempresa As String, listasetores As List(Of String), filtrasetor As Boolean, tipobase As String, CNPJ As String) As List(Of String)

        Dim strRetorno As New List(Of String)

        If codempresa = "" Then

            strInstrucao = "SELECT codigo , impressaodigital, setor FROM funcionarios WHERE ativo <> '0'"

        Else

            strInstrucao = "SELECT codigo , impressaodigital, setor FROM funcionarios WHERE ativo <> '0' and codempresa = @codempresa"

        End If


        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim conn As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        conn.Open()

        Dim cmd As SQLite.SQLiteCommand
        cmd = conn.CreateCommand
        cmd.CommandText = strInstrucao

        If codempresa <> "" Then

            cmd.Parameters.AddWithValue("@codempresa", codempresa)

        End If


        Dim da As New SQLite.SQLiteDataAdapter(cmd)

        da.Fill(ds)
        dt = ds.Tables(0)

        conn.Close()

        Try

            ' No active row at all gives Nothing; rows that exist but all fail the filters give an
            ' empty list instead.
            If dt.Rows.Count = 0 Then

                Return Nothing

            End If

            For Each row As DataRow In dt.Rows

                Dim impressao As String = row("impressaodigital").ToString

                If impressao.Trim <> "" Then

                    If filtrasetor = False Then

                        strRetorno.Add(row("codigo").ToString)
                        strRetorno.Add(impressao)

                    Else

                        ' Setor codes are compared after trimming, and a blank setor never
                        ' matches. Example: setor " 3 " with listasetores {"2", "3"} matches the
                        ' second entry. Exit For keeps the pair from being added twice when a code
                        ' appears more than once in the list.
                        Dim codsetor101 As String = row("setor").ToString

                        For id As Integer = 0 To listasetores.Count - 1

                            Dim codsetor As String = listasetores(id)

                            If codsetor101.Trim <> "" Then

                                If codsetor101.Trim = codsetor.Trim Then

                                    strRetorno.Add(row("codigo").ToString)
                                    strRetorno.Add(impressao)
                                    Exit For

                                End If

                            End If

                        Next

                    End If

                End If

            Next

            Return strRetorno

        Catch ex As Exception

            Return Nothing

        End Try


    End Function



    ''' <summary>
    ''' An empty code lists all users. Each user has nine slots like
    ''' CarregalistausuariosofflineSQLITE, but slot 8 holds the decrypted password, or "123" when
    ''' none is stored. A failing Decrypt on any row turns the whole result into the error list.
    ''' </summary>
    Function Retornadadosusuarios(codigousuario As String, CNPJ As String) As List(Of String)

        Dim conn As New SQLite.SQLiteConnection(FuncoesGerais.strConexaobasesdedadosSQLite(CNPJ))
        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand

            If codigousuario <> "" Then

                strInstrucao = "SELECT * FROM usuarios where codigo = @codigo "
                cmd.Parameters.AddWithValue("@codigo", codigousuario)

            Else

                strInstrucao = "SELECT * FROM usuarios "

            End If

            cmd.CommandText = strInstrucao


            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()


            Dim retorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                retorno.Add(row("codigo").ToString) ' 0 codigo'
                retorno.Add(row("nome").ToString)  ' 1 nome'
                retorno.Add(row("datacadastro").ToString)  ' 2 datacadastro'
                If row("ativo").ToString <> "0" Then

                    retorno.Add("1") ' 3 ativo'

                Else

                    retorno.Add("0") ' 3 ativo'

                End If

                retorno.Add(row("nascimento").ToString) ' 4 nascimento'
                retorno.Add(row("codexterno").ToString) ' 5 codexterno'
                retorno.Add(row("cpf").ToString)  ' 6 cpf'
                retorno.Add(row("expiracao").ToString.Replace("/", "")) ' 7 data - expiracao de acesso do usuario'
                Dim pass As String = row("pass").ToString ' 8 password '

                If pass <> "" Then
                    retorno.Add(Criptografia.Crypto.Decrypt(pass, "CHAVE_CRIPTOGRAFIA"))
                Else
                    retorno.Add("123")
                End If

            Next

            Return retorno

        Catch ex As Exception

            conn.Close()

            Dim strRetorno101 As New List(Of String)

            strRetorno101.Add("ERRO")
            strRetorno101.Add(Err.Description)
            strRetorno101.Add(Err.Number)

            Return strRetorno101

        End Try

    End Function


End Class
