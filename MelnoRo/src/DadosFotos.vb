' Stores, reads, replaces and deletes photo bytes in a table named fotos, keyed by a code and a
' numeric type, on either MySQL or SQL Server. Every public method takes the connection string and
' tipobase itself, picks MySQL when tipobase is 2 and SQL Server for any other value, and opens
' and closes its own connection, so the class keeps no state between calls. Photos enter either
' from a file on disk or as a byte array. They leave either as raw bytes or as a Bitmap that is
' first written to a local .jpg cache file. Most methods turn errors into False or Nothing rather
' than throwing.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.IO


Public Class DadosFotos

    ' 1. Função para gravar foto no banco de dados com WEB CAM
    ' 2. Função para gravar foto no banco de dados via HD
    ' 3. Função para apagar as fotos de cada tipo.
    ' 4. Função para atualizar as fotos
    ' 5. Função para retornar a FOTO 

    Public Class FotosObj

        ''' <summary>
        ''' In-memory holder for one photo: codigo and tipo mirror the two columns that the SELECT,
        ''' UPDATE and DELETE statements here match on, and both start at 0.
        ''' </summary>
        Public codigo As Integer = 0
        Public tipo As Integer = 0


        Public arquivo As Image


    End Class


    ''' <summary>
    ''' Returns the photo for codigo and tipo as a Bitmap, or Nothing when no row matches or any
    ''' step throws. Caminholocal must contain a Fotos folder, because the bytes are written there
    ''' as a .jpg before being decoded; if the folder is missing the FileStream throws and the
    ''' result is Nothing.
    ''' </summary>
    Public Function RetornaFotoServidor(ByVal codigo As String, ByVal tipo As Integer, ByVal tipobase As Integer, ByVal strConexaobasesdedados As String, Caminholocal As String) As Bitmap
        Dim tabela As New DataTable
        Dim conjunto As New DataSet

        Dim foto(0) As Byte

        Dim foto128 As String = tipo
        Dim Nomefoto As String
        Dim tipofoto As String

        tipofoto = ""
        ' Maps types 1 to 8 onto letters A to H and every other value onto X, giving the first
        ' character of the cache file name.
        Select Case tipo
            Case 1
                tipofoto = "A"
            Case 2
                tipofoto = "B"
            Case 3
                tipofoto = "C"
            Case 4
                tipofoto = "D"
            Case 5
                tipofoto = "E"
            Case 6
                tipofoto = "F"
            Case 7
                tipofoto = "G"
            Case 8
                tipofoto = "H"

            Case Else
                tipofoto = "X"

        End Select

        ' Reset so that an empty result can be detected below; the one-byte array declared above
        ' never reaches the output.
        foto = Nothing
        ' The name repeats the type after its letter, so tipo 3 with codigo "15" gives
        ' Fotos\C315.jpg. An existing file of that name is overwritten later by FileMode.Create.
        Nomefoto = Caminholocal & "\Fotos\" & tipofoto & tipo & codigo & ".jpg"

        Try
            ' tipobase 2 selects MySQL; the comparison with the string "2" relies on VB converting
            ' it, so any other integer falls through to SQL Server.
            If tipobase = "2" Then

                Dim conexao As New MySqlConnection(strConexaobasesdedados)

                Dim sql As String
                sql = "SELECT * FROM fotos where codigo = @codigo AND tipo = @tipo"

                Dim comando As MySqlCommand
                comando = New MySqlCommand(sql, conexao)
                comando.CommandText = sql
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@codigo", codigo)
                comando.Parameters.AddWithValue("@tipo", tipo)

                Dim adaptador As MySqlDataAdapter
                adaptador = New MySqlDataAdapter(comando)

                ' The connection is opened here and closed in Finally, so it is released even when
                ' Fill throws; Fill leaves the query result in Tables(0).
                conexao.Open()
                Try
                    adaptador.Fill(conjunto)
                    tabela = conjunto.Tables(0)
                Finally
                    conexao.Close()
                End Try

                ' When several rows share codigo and tipo, each assignment overwrites the previous
                ' one, so the last row read wins; with no rows foto stays Nothing from the earlier
                ' reset.
                For Each fotos As DataRow In tabela.Rows
                    foto = fotos("arquivo")

                Next

            Else
                ' Same query, row handling and connection closing as the MySQL branch, through
                ' SqlClient.
                Dim conexao As New SqlClient.SqlConnection(strConexaobasesdedados)

                Dim sql As String
                sql = "SELECT * FROM fotos where codigo = @codigo AND tipo = @tipo"

                Dim comando As SqlClient.SqlCommand
                comando = New SqlClient.SqlCommand(sql, conexao)
                comando.CommandText = sql
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@codigo", codigo)
                comando.Parameters.AddWithValue("@tipo", tipo)

                Dim adaptador As SqlClient.SqlDataAdapter
                adaptador = New SqlClient.SqlDataAdapter(comando)

                conexao.Open()
                Try
                    adaptador.Fill(conjunto)
                    tabela = conjunto.Tables(0)
                Finally
                    conexao.Close()
                End Try

                For Each fotos As DataRow In tabela.Rows
                    foto = fotos("arquivo")

                Next

            End If

            Dim foto128trans As Bitmap = Nothing


            If IsNothing(foto) = False Then


                Dim fileLength As Long
                fileLength = foto.Length
                ' The bytes are written in full to the cache file, and the image is then decoded
                ' from that file rather than from memory.
                Dim fstr As FileStream = New FileStream(Nomefoto, FileMode.Create, FileAccess.Write)
                fstr.Write(foto, 0, fileLength)
                fstr.Close()

                Dim fotoa = Image.FromFile(Nomefoto)

                ' Image.FromFile keeps the file locked while the Image lives; copying into a new
                ' Bitmap and disposing the original frees the file, so a later call can overwrite
                ' the same name.
                foto128trans = New Bitmap(fotoa)


                fotoa.Dispose()


            End If

            Return foto128trans
        Catch ex As Exception

            ' Any failure, such as a bad connection string, a missing folder or undecodable bytes,
            ' yields Nothing, so callers cannot tell it apart from a missing photo.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Deletes every row with this tipo and codigo. Returns True once the statement runs, even if
    ''' it removed nothing, and False on any exception.
    ''' </summary>
    Public Function Excluirfotos(ByVal tipo As Integer, ByVal codigo As String, ByVal tipobase As Integer, ByVal strConexaobasesdedados As String) As Boolean
        Dim sql, retorno As String

        If tipobase = "2" Then


            Try



                ' Using closes the connection even though the method returns from inside the
                ' block.
                Using conexao As New MySqlConnection(strConexaobasesdedados)

                    sql = "DELETE FROM fotos WHERE tipo = @tipo and  codigo = @codigo"

                    Dim cmd As New MySqlCommand(sql, conexao)
                    cmd.CommandText = sql
                    cmd.Connection = conexao
                    cmd.Parameters.AddWithValue("@codigo", codigo)
                    cmd.Parameters.AddWithValue("@tipo", tipo)
                    conexao.Open()
                    cmd.ExecuteNonQuery()

                    Return True
                End Using

            Catch ex As Exception
                retorno = Err.Description
                Return False
            End Try
        Else
            Try
                Using conexao As New SqlConnection(strConexaobasesdedados)

                    sql = "DELETE FROM fotos WHERE tipo = @tipo and  codigo = @codigo"

                    Dim cmd As New SqlCommand(sql, conexao)
                    cmd.CommandText = sql
                    cmd.Connection = conexao
                    cmd.Parameters.AddWithValue("@codigo", codigo)
                    cmd.Parameters.AddWithValue("@tipo", tipo)
                    conexao.Open()
                    cmd.ExecuteNonQuery()

                    Return True
                End Using

            Catch ex As Exception
                retorno = Err.Description
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' The WHERE clause matches on codigo and tipo. Only the photo of that code and type receives
    ''' these bytes, and the call returns True even if nothing matched.
    ''' </summary>
    Public Function Atualizarfotos(ByVal tipo As String, ByVal codigo As String, ByVal Mydata() As Byte, ByVal tipobase As Integer, ByVal strConexaobasesdedados As String) As Boolean

        Dim retorno, sql As String

        If tipobase = "2" Then
            Try

                Using conexao As New MySqlConnection(strConexaobasesdedados)

                    ' tipo is set to the same value it is matched on, so in effect only arquivo
                    ' changes and the key pair is never altered by this statement.
                    sql = "UPDATE fotos SET  tipo = @tipo, arquivo = @arquivo  Where codigo = @codigo AND tipo = @tipo"

                    Dim cmd As New MySqlCommand(sql, conexao)
                    cmd.CommandText = sql
                    cmd.Connection = conexao
                    cmd.Parameters.AddWithValue("@codigo", codigo)
                    ' tipo arrives as a String here while the readers pass an Integer, so
                    ' AddWithValue sends it as text and the database does the comparison.
                    cmd.Parameters.AddWithValue("@tipo", tipo)
                    cmd.Parameters.AddWithValue("@arquivo", Mydata)
                    conexao.Open()
                    cmd.ExecuteNonQuery()

                    Return True
                End Using

            Catch ex As Exception
                retorno = Err.Description
                Return False
            End Try

        Else
            Try
                Using conexao As New SqlConnection(strConexaobasesdedados)

                    sql = "UPDATE fotos SET  tipo = @tipo, arquivo = @arquivo  Where codigo = @codigo AND tipo = @tipo"

                    Dim cmd As New SqlCommand(sql, conexao)
                    cmd.CommandText = sql
                    cmd.Connection = conexao
                    cmd.Parameters.AddWithValue("@codigo", codigo)
                    cmd.Parameters.AddWithValue("@tipo", tipo)
                    cmd.Parameters.AddWithValue("@arquivo", Mydata)
                    conexao.Open()
                    cmd.ExecuteNonQuery()

                    Return True
                End Using

            Catch ex As Exception
                retorno = Err.Description
                Return False
            End Try
        End If


    End Function

    ''' <summary>
    ''' Reads the whole file at caminhoarquivo and inserts it as a new row for codigo and tipo.
    ''' Returns True after the insert and False on any error from either backend, including file
    ''' errors.
    ''' </summary>
    Public Function Gravarfotos(ByVal tipo As String, ByVal codigo As String, ByVal caminhoarquivo As String, ByVal tipobase As Integer, ByVal strConexaobasesdedados As String) As Boolean

        Dim retorno As String

        Try
            Dim fs As FileStream = New FileStream(caminhoarquivo, FileMode.OpenOrCreate, FileAccess.Read)
            ' VB sizes arrays by upper bound, so Length - 1 gives exactly Length elements; for
            ' example, a 2048-byte file gives indices 0 to 2047.
            Dim data(fs.Length - 1) As Byte
            fs.Read(data, 0, fs.Length)
            fs.Close()

            Dim sql As String
            ' The INSERT lists no columns, so it depends on fotos having exactly codigo, tipo and
            ' arquivo in that order. No existing row is checked, so saving the same pair twice
            ' adds a second row unless a table key rejects it; RetornaFotoServidor then returns
            ' the last row read and RetornaFotoServidorAsByte the first.
            sql = "INSERT INTO fotos VALUES(@codigo, @tipo, @arquivo)"

            If tipobase = "2" Then
                Try
                    Using conexao As New MySqlConnection(strConexaobasesdedados)
                        Dim cmd As New MySqlCommand(sql, conexao)
                        cmd.CommandText = sql
                        cmd.Connection = conexao
                        cmd.Parameters.AddWithValue("@codigo", codigo)
                        cmd.Parameters.AddWithValue("@tipo", tipo)
                        cmd.Parameters.AddWithValue("@arquivo", data)
                        conexao.Open()
                        cmd.ExecuteNonQuery()
                        Return True
                    End Using

                Catch ex As Exception
                    retorno = Err.Description
                    Return False
                End Try
            Else
                ' This branch has no inner Try; its exceptions reach the outer Catch, so the
                ' result is still False.
                Using conexao As New SqlClient.SqlConnection(strConexaobasesdedados)

                    Dim cmd As New SqlClient.SqlCommand(sql, conexao)
                    cmd.CommandText = sql
                    cmd.Connection = conexao
                    cmd.Parameters.AddWithValue("@codigo", codigo)
                    cmd.Parameters.AddWithValue("@tipo", tipo)
                    cmd.Parameters.AddWithValue("@arquivo", data)
                    conexao.Open()
                    cmd.ExecuteNonQuery()

                    Return True
                End Using

            End If
        Catch ex As Exception
            retorno = Err.Description
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns the stored bytes for codigo and tipo without writing to disk, or Nothing when no row
    ''' matches or any step fails.
    ''' </summary>
    Public Function RetornaFotoServidorAsByte(ByVal codigo As String, ByVal tipo As Integer, ByVal tipobase As Integer, ByVal strConexaobasesdedados As String) As Byte()
        Dim tabela As New DataTable
        Dim conjunto As New DataSet

        Dim foto(0) As Byte

        Dim foto128 As String = tipo


        Select Case tipo
            Case 1
                'descrição
            Case 2
                'marcadores
            Case 3
                'Data validade
            Case 4
                'áreas do produto
            Case 5
                'resíduos
            Case 6
            Case 7
            Case 8
        End Select

        Try
            If tipobase = "2" Then
                Dim conexao As New MySqlConnection(strConexaobasesdedados)


                Dim sql As String
                sql = "SELECT * FROM fotos where codigo = @codigo AND tipo = @tipo"

                Dim comando As MySqlCommand
                comando = New MySqlCommand(sql, conexao)
                comando.CommandText = sql
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@codigo", codigo)
                comando.Parameters.AddWithValue("@tipo", tipo)

                Dim adaptador As MySqlDataAdapter
                adaptador = New MySqlDataAdapter(comando)

                conexao.Open()
                Try
                    adaptador.Fill(conjunto)
                    tabela = conjunto.Tables(0)
                Finally
                    conexao.Close()
                End Try

                For Each fotos As DataRow In tabela.Rows
                    ' Returning inside the loop takes the first row read, unlike
                    ' RetornaFotoServidor. The Return Nothing after the loop is reached only when
                    ' no row matched.
                    foto = fotos("arquivo")
                    Return foto


                Next

                Return Nothing

            Else
                ' Same query, first-row return and connection closing as the MySQL branch, through
                ' SqlClient.
                Dim conexao As New SqlClient.SqlConnection(strConexaobasesdedados)

                Dim sql As String
                sql = "SELECT * FROM fotos where codigo = @codigo AND tipo = @tipo"

                Dim comando As SqlClient.SqlCommand
                comando = New SqlClient.SqlCommand(sql, conexao)
                comando.CommandText = sql
                comando.Connection = conexao
                comando.Parameters.AddWithValue("@codigo", codigo)
                comando.Parameters.AddWithValue("@tipo", tipo)

                Dim adaptador As SqlClient.SqlDataAdapter
                adaptador = New SqlClient.SqlDataAdapter(comando)

                conexao.Open()
                Try
                    adaptador.Fill(conjunto)
                    tabela = conjunto.Tables(0)
                Finally
                    conexao.Close()
                End Try

                For Each fotos As DataRow In tabela.Rows
                    foto = fotos("arquivo")
                    Return foto


                Next

                Return Nothing

            End If

        Catch ex As Exception

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Inserts Mydata as a new row for codigo and tipo. It uses the same positional INSERT and has
    ''' the same duplicate behaviour as Gravarfotos, but takes bytes already in memory instead of
    ''' reading a file.
    ''' </summary>
    Public Function GravarfotosviaWEB(ByVal tipo As String, ByVal codigo As String, Mydata() As Byte, ByVal tipobase As Integer, ByVal strConexaobasesdedados As String) As Boolean

        Dim retorno As String


        Dim sql As String
        sql = "INSERT INTO fotos VALUES(@codigo, @tipo, @arquivo)"

        If tipobase = "2" Then
            Try
                Using conexao As New MySqlConnection(strConexaobasesdedados)
                    Dim cmd As New MySqlCommand(sql, conexao)
                    cmd.CommandText = sql
                    cmd.Connection = conexao
                    cmd.Parameters.AddWithValue("@codigo", codigo)
                    cmd.Parameters.AddWithValue("@tipo", tipo)
                    cmd.Parameters.AddWithValue("@arquivo", Mydata)
                    conexao.Open()
                    cmd.ExecuteNonQuery()
                    Return True
                End Using

            Catch ex As Exception
                retorno = Err.Description
                Return False
            End Try
        Else
            ' Unlike the MySQL branch, this one has no Try, so SQL Server errors propagate to the
            ' caller instead of giving False.
            Using conexao As New SqlClient.SqlConnection(strConexaobasesdedados)

                Dim cmd As New SqlClient.SqlCommand(sql, conexao)
                cmd.CommandText = sql
                cmd.Connection = conexao
                cmd.Parameters.AddWithValue("@codigo", codigo)
                cmd.Parameters.AddWithValue("@tipo", tipo)
                cmd.Parameters.AddWithValue("@arquivo", Mydata)
                conexao.Open()
                cmd.ExecuteNonQuery()

                Return True
            End Using

        End If



    End Function

End Class
