' Stores, replaces, deletes and reads photo blobs in a fotos table, where a row is found by codigo
' and tipo. Every public method takes the connection string and a tipobase flag: 2 sends the work
' to MySQL and any other value sends it to SQL Server. Each call opens its own connection, runs
' one parameterized statement and closes it, so no state carries from one call to the next. The
' insert and read methods assume the fotos columns are codigo, tipo, arquivo in that order. Most
' failures come back as False or Nothing rather than as exceptions.
Imports MySqlConnector
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.IO
Imports System.Web
Imports System.Drawing


Public Class DadosFotos

    ''' <summary>
    ''' Fetches the blob for codigo and tipo, writes it to a cache file under Caminholocal and
    ''' returns a Bitmap decoded from that file. Returns Nothing when no row matches or any step
    ''' throws.
    ''' </summary>
    Public Function RetornaFotoServidor(ByVal codigo As String, _
                                       ByVal tipo As Integer, _
                                       ByVal tipobase As Integer, _
                                       ByVal strConexaobasesdedados As String, _
                                        ByVal Caminholocal As String) As Bitmap
        Dim dtTable As DataTable = New DataTable()
        Dim imgsteste As DataSet = New DataSet()
        Dim myUpdateData As Byte() = New Byte(0) {}
        Dim Mydata As Byte()
        Dim strTipo As String
        Dim valortipo As String
        valortipo = CStr(tipo)
        ' Maps tipo 1 to 8 onto the letters A to H, and maps every other value, including 0 and
        ' negatives, onto X. The letter is used only as the prefix of the cache file name.
        Select Case tipo
            Case 1
                strTipo = "A"
            Case 2
                strTipo = "B"
            Case 3
                strTipo = "C"
            Case 4
                strTipo = "D"
            Case 5
                strTipo = "E"
            Case 6
                strTipo = "F"
            Case 7
                strTipo = "G"
            Case 8
                strTipo = "H"
            Case Else
                strTipo = "X"
        End Select
        Mydata = Nothing
        Dim strArq As String
        ' Example: Caminholocal "C:\app", tipo 3 and codigo "105" give "C:\app\Fotos\C3105.jpg",
        ' and tipo 12 with the same codigo gives "C:\app\Fotos\X12105.jpg". FileStream does not
        ' create folders, so Fotos must already exist, or the Catch returns Nothing.
        strArq = Caminholocal + "\Fotos\" + strTipo + CStr(tipo) + codigo + ".jpg"
        Try
            ' tipobase is an Integer compared with the string "2", so only the value 2 picks
            ' MySQL. Every other value goes to the SQL Server branch.
            Select Case tipobase
                Case "2"
                    Dim Conexao As New MySqlConnection(strConexaobasesdedados)
                    Dim selectSQL As String = "SELECT * FROM fotos where codigo = @codigo AND tipo = @tipo"
                    Dim updateCmd = New MySqlCommand(selectSQL, Conexao)
                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    ' tipo is bound as its string form, the same way the byte-returning reader
                    ' binds it.
                    updateCmd.Parameters.AddWithValue("@tipo", CStr(tipo))
                    Conexao.Open()
                    Dim mySqldtAdapter As New MySqlDataAdapter(updateCmd)
                    mySqldtAdapter.Fill(imgsteste)
                    dtTable = imgsteste.Tables(0)
                    Conexao.Close()
                    ' Each row overwrites Mydata, so when several rows share codigo and tipo the
                    ' last row returned wins. With no rows Mydata stays Nothing.
                    For Each myRow As DataRow In dtTable.Rows
                        Mydata = myRow("arquivo")
                    Next
                Case Else
                    Dim Conexao As New SqlClient.SqlConnection(strConexaobasesdedados)
                    Dim selectSQL As String = "SELECT * FROM fotos where codigo = @codigo AND tipo = @tipo"
                    Dim updateCmd = New SqlCommand(selectSQL, Conexao)
                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", CStr(tipo))
                    Conexao.Open()
                    Dim mySqldtAdapter As New SqlDataAdapter(updateCmd)
                    mySqldtAdapter.Fill(imgsteste)
                    dtTable = imgsteste.Tables(0)
                    Conexao.Close()
                    For Each myRow As DataRow In dtTable.Rows
                        Mydata = myRow("arquivo")
                    Next
            End Select


            Dim img As Bitmap = Nothing

            ' With no blob the cache file is left untouched and the method returns Nothing.
            If Not IsNothing(Mydata) Then
                ' ds is the full length of the blob, so every byte is written to the file.
                Dim ds As Long = Mydata.Length
                ' Create truncates an older cached file, so no trailing bytes from it remain.
                Dim fs As New FileStream(strArq, FileMode.Create, FileAccess.Write)
                fs.Write(Mydata, 0, CType(ds, Integer))
                fs.Close()
                ' Image.FromFile keeps the file locked for as long as the Image lives. Copying it
                ' into a new Bitmap and then disposing k frees the file, so a later call can
                ' overwrite it with FileMode.Create.
                Dim k As Image = Image.FromFile(strArq)
                img = New Bitmap(k)
                k.Dispose()
            End If
            Return img

            'qualquer erro retorna vazio
        Catch ex As Exception
            ' Any failure, from the query, the file write or the image decode, ends here, so the
            ' caller cannot tell a failure apart from a missing photo.
            Return Nothing
        End Try


    End Function

    ''' <summary>
    ''' Deletes every row with this tipo and codigo and reports True once the statement runs, or
    ''' False if opening or executing throws.
    ''' </summary>
    Public Function Excluirfotos(ByVal tipo As Integer, _
                                ByVal codigo As String, _
                                ByVal tipobase As Integer, _
                                ByVal strConexaobasesdedados As String) As Boolean
        Select Case tipobase
            Case "2"
                Try
                    Using Conexao As New MySqlConnection(strConexaobasesdedados)
                    Dim selectSQL As String = "DELETE FROM fotos WHERE tipo = @tipo and  codigo = @codigo"
                    Dim updateCmd = New MySqlCommand(selectSQL, Conexao)
                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", tipo)
                    Conexao.Open()
                    ' The affected-row count is not checked, so True also comes back when no row
                    ' matched.
                    updateCmd.ExecuteNonQuery()
                    ' Returning inside the Using block still disposes the connection before the
                    ' method exits.
                    Return True
                    End Using
                Catch ex As Exception
                    Dim strerro As String
                    ' The error text stays in a local variable, so the caller only sees False.
                    strerro = Err.Description
                    Return False
                End Try
            Case Else
                Try
                    Using Conexao As New SqlClient.SqlConnection(strConexaobasesdedados)
                    Dim selectSQL As String = "DELETE FROM fotos WHERE tipo = @tipo and  codigo = @codigo"
                    Dim updateCmd = New SqlCommand(selectSQL, Conexao)
                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", tipo)
                    Conexao.Open()
                    updateCmd.ExecuteNonQuery()
                    Return True
                    End Using
                Catch ex As Exception
                    Dim strerro As String
                    strerro = Err.Description
                    Return False
                End Try
        End Select
    End Function

    ''' <summary>
    ''' The WHERE filters on codigo and tipo, so only the photo of that type gets these bytes;
    ''' the code's photos of other types stay as they were.
    ''' </summary>
    Public Function Atualizarfotos(ByVal tipo As String, _
                                ByVal codigo As String, _
                                ByVal Mydata As Byte(), _
                                ByVal tipobase As Integer, _
                                ByVal strConexaobasesdedados As String) As Boolean
        ' Same provider choice as the other methods: 2 means MySQL, anything else means SQL
        ' Server.
        Select Case tipobase
            Case "2"
                Try
                    Using Conexao As New MySqlConnection(strConexaobasesdedados)
                    ' SET tipo = @tipo writes back the value the WHERE already matched, so only
                    ' arquivo really changes. When no row matches nothing is inserted, yet the
                    ' method still returns True. A new photo has to go through one of the insert
                    ' methods instead.
                    Dim selectSQL As String = "UPDATE fotos SET  tipo = @tipo, arquivo = @arquivo  Where codigo = @codigo and tipo = @tipo"
                    Dim updateCmd = New MySqlCommand(selectSQL, Conexao)

                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", tipo)
                    ' The whole byte array is bound as the new blob, and it replaces the old one
                    ' completely.
                    updateCmd.Parameters.AddWithValue("@arquivo", Mydata)
                    Conexao.Open()
                    updateCmd.ExecuteNonQuery()
                    Return True
                    End Using
                Catch ex As Exception
                    Dim strerro As String
                    strerro = Err.Description
                    Return False
                End Try
            Case Else
                Try
                    Using Conexao As New SqlClient.SqlConnection(strConexaobasesdedados)
                    Dim selectSQL As String = "UPDATE fotos SET  tipo = @tipo, arquivo = @arquivo  Where codigo = @codigo and tipo = @tipo"
                    Dim updateCmd = New SqlCommand(selectSQL, Conexao)

                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", tipo)
                    updateCmd.Parameters.AddWithValue("@arquivo", Mydata)
                    Conexao.Open()
                    updateCmd.ExecuteNonQuery()
                    Return True
                    End Using
                Catch ex As Exception
                    Dim strerro As String
                    strerro = Err.Description
                    Return False
                End Try
        End Select
    End Function

    ''' <summary>
    ''' Reads the file at caminhoarquivo into memory and inserts it as a new row for codigo and
    ''' tipo. Returns True on success and False when the file read or the insert throws.
    ''' </summary>
    Public Function Gravarfotos(ByVal tipo As String, _
                                ByVal codigo As String, _
                                ByVal caminhoarquivo As String, _
                                ByVal tipobase As Integer, _
                                ByVal strConexaobasesdedados As String) As Boolean
        Try
            ' The stream is opened only for reading. It is closed before any database work starts,
            ' so the file is free again before the insert.
            Dim stream As New FileStream(caminhoarquivo, FileMode.OpenOrCreate, FileAccess.Read)
            ' A VB array bound is the upper index, so the bound is the file length minus one and
            ' the array holds exactly the bytes of the file.
            Dim Mydata(stream.Length - 1) As Byte
            ' Example: a 2048-byte file gives Mydata(2047), and one Read fills all 2048 slots. An
            ' empty file gives Mydata(-1), a zero-length array, which is inserted as an empty
            ' blob.
            stream.Read(Mydata, 0, CType(stream.Length, Integer))
            stream.Close()

            ' VALUES without a column list fills the columns by position: codigo, tipo, arquivo.
            Dim selectSQL As String = "INSERT INTO fotos VALUES(@codigo, @tipo, @arquivo)"
            Select Case tipobase
                Case "2"
                    Try
                        Using Conexao As New MySqlConnection(strConexaobasesdedados)
                        Dim updateCmd = New MySqlCommand(selectSQL, Conexao)

                        updateCmd.CommandText = selectSQL
                        updateCmd.Connection = Conexao
                        updateCmd.Parameters.AddWithValue("@codigo", codigo)
                        updateCmd.Parameters.AddWithValue("@tipo", tipo)
                        updateCmd.Parameters.AddWithValue("@arquivo", Mydata)
                        Conexao.Open()
                        updateCmd.ExecuteNonQuery()
                        ' Nothing checks for an existing row, so saving the same codigo and tipo
                        ' twice leaves two rows. Afterwards RetornaFotoServidor decodes the last
                        ' of them and RetornaFotoServidorAsByte returns the first.
                        Return True
                        End Using
                    Catch ex As Exception
                        Dim strerro As String
                        strerro = Err.Description
                        Return False
                    End Try
                ' This branch has no Try of its own, so its errors are caught by the outer Catch
                ' and returned as False.
                Case Else
                    Using Conexao As New SqlClient.SqlConnection(strConexaobasesdedados)
                    Dim updateCmd = New SqlCommand(selectSQL, Conexao)

                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", tipo)
                    updateCmd.Parameters.AddWithValue("@arquivo", Mydata)
                    Conexao.Open()
                    updateCmd.ExecuteNonQuery()
                    Return True
                    End Using
            End Select

        Catch ex As Exception
            Dim strerro As String
            strerro = Err.Description
            Return False
        End Try
    End Function
    ''' <summary>
    ''' A simple holder for one photo: the key as two Integers and the decoded Image. Both numbers
    ''' start at 0 and arquivo stays Nothing until it is assigned. Note that codigo is an Integer
    ''' here but a String in every method of the enclosing class.
    ''' </summary>
    Public Class FotosObj
        Public codigo As Integer = 0
        Public tipo As Integer = 0
        Public arquivo As Image
    End Class

    ''' <summary>
    ''' Runs the same lookup as RetornaFotoServidor but returns the raw blob, with no cache file and
    ''' no decoding. This suits callers that send the bytes on unchanged.
    ''' </summary>
    Public Function RetornaFotoServidorAsByte(ByVal codigo As String, _
                                       ByVal tipo As Integer, _
                                       ByVal tipobase As Integer, _
                                       ByVal strConexaobasesdedados As String) As Byte()
        Dim dtTable As DataTable = New DataTable()
        Dim imgsteste As DataSet = New DataSet()
        Dim myUpdateData As Byte() = New Byte(0) {}
        Dim Mydata As Byte()
        Dim strTipo As String
        Dim valortipo As String
        valortipo = CStr(tipo)
        Select Case tipo
            Case 1
                strTipo = "A"
            Case 2
                strTipo = "B"
            Case 3
                strTipo = "C"
            Case 4
                strTipo = "D"
            Case 5
                strTipo = "E"
            Case 6
                strTipo = "F"
            Case 7
                strTipo = "G"
            Case 8
                strTipo = "H"
            Case Else
                strTipo = "X"
        End Select
        Mydata = Nothing

        Try
            Select Case tipobase
                Case "2"
                    Dim Conexao As New MySqlConnection(strConexaobasesdedados)
                    Dim selectSQL As String = "SELECT * FROM fotos where codigo = @codigo AND tipo = @tipo"
                    Dim updateCmd = New MySqlCommand(selectSQL, Conexao)
                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", CStr(tipo))
                    Conexao.Open()
                    Dim mySqldtAdapter As New MySqlDataAdapter(updateCmd)
                    mySqldtAdapter.Fill(imgsteste)
                    dtTable = imgsteste.Tables(0)
                    Conexao.Close()
                    For Each myRow As DataRow In dtTable.Rows
                        Mydata = myRow("arquivo")
                        ' Returning inside the loop hands back the first row's blob, unlike
                        ' RetornaFotoServidor, which keeps the last.
                        Return Mydata
                    Next
                Case Else
                    Dim Conexao As New SqlClient.SqlConnection(strConexaobasesdedados)
                    Dim selectSQL As String = "SELECT * FROM fotos where codigo = @codigo AND tipo = @tipo"
                    Dim updateCmd = New SqlCommand(selectSQL, Conexao)
                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", CStr(tipo))
                    Conexao.Open()
                    Dim mySqldtAdapter As New SqlDataAdapter(updateCmd)
                    mySqldtAdapter.Fill(imgsteste)
                    dtTable = imgsteste.Tables(0)
                    Conexao.Close()
                    For Each myRow As DataRow In dtTable.Rows
                        Mydata = myRow("arquivo")
                        Return Mydata
                    Next
            End Select

            ' Reached only when the query returned no rows, so a missing photo and a failure both
            ' give Nothing.
            Return Nothing

            'qualquer erro retorna vazio
        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    ''' <summary>
    ''' Inserts a row from bytes the caller already holds, instead of reading them from a file as
    ''' Gravarfotos does. The statement and the column order are the same.
    ''' </summary>
    Public Function GravarfotosviaWEB(ByVal tipo As String, _
                              ByVal codigo As String, _
                              ByVal Mydata As Byte(), _
                              ByVal tipobase As Integer, _
                                        ByVal strConexaobasesdedados As String) As Boolean
        ' As in Gravarfotos, every call adds a row, even when one with the same codigo and tipo
        ' already exists.
        Dim selectSQL As String = "INSERT INTO fotos VALUES(@codigo, @tipo, @arquivo)"
        Select Case tipobase
            Case "2"
                Try
                    Using Conexao As New MySqlConnection(strConexaobasesdedados)
                    Dim updateCmd = New MySqlCommand(selectSQL, Conexao)

                    updateCmd.CommandText = selectSQL
                    updateCmd.Connection = Conexao
                    updateCmd.Parameters.AddWithValue("@codigo", codigo)
                    updateCmd.Parameters.AddWithValue("@tipo", tipo)
                    updateCmd.Parameters.AddWithValue("@arquivo", Mydata)
                    Conexao.Open()
                    updateCmd.ExecuteNonQuery()
                    Return True
                    End Using
                Catch ex As Exception
                    Dim strerro As String
                    strerro = Err.Description
                    Return False
                End Try
            ' The SQL Server branch has no Catch, so connection or insert errors reach the caller
            ' as exceptions. The MySQL branch turns them into False.
            Case Else
                Using Conexao As New SqlClient.SqlConnection(strConexaobasesdedados)
                Dim updateCmd = New SqlCommand(selectSQL, Conexao)

                updateCmd.CommandText = selectSQL
                updateCmd.Connection = Conexao
                updateCmd.Parameters.AddWithValue("@codigo", codigo)
                updateCmd.Parameters.AddWithValue("@tipo", tipo)
                updateCmd.Parameters.AddWithValue("@arquivo", Mydata)
                Conexao.Open()
                updateCmd.ExecuteNonQuery()
                ' True means only that the insert ran without throwing. A Nothing Mydata is bound
                ' as-is, and the provider then decides what is stored.
                Return True
                End Using
        End Select
    End Function

End Class
