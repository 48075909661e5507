' Reads and writes rows of the horarios table, each holding a codigo, a CH value, a cor and two
' entrada/saida pairs, against either MySQL through MySqlConnector or SQL Server through
' SqlClient. Every method receives the connection string and a tipobase value: 2 runs the MySQL
' branch and any other value the SQL Server branch, and both branches send the same SQL text with
' the same named parameters. Each method writes its statement into the shared strInstrucao field
' before copying it into the command, so the field ends up holding the last statement run. Errors
' raised inside each method's Try block become return values, and the shape of those values
' differs from method to method.
Imports MySqlConnector
Imports System.Data.SqlClient
Imports System.Data.Common

Public Class Dadoshorarios


    ''' <summary>
    ''' Holds the SQL text of the most recent statement; each method overwrites it, and commands are
    ''' first created with the previous value and then given the new text through CommandText.
    ''' </summary>
    Public strInstrucao As String

    ''' <summary>
    ''' In-memory shape of one horarios row, passed to Gravarhorario and Atualizarhorario; entrada
    ''' and saida values are kept as strings and sent to the database unchanged.
    ''' </summary>
    Public Class horariosObj

        Public codigo As Integer
        Public CH As String
        Public cor As String
        Public entrada01 As String
        Public saida01 As String
        Public entrada02 As String
        Public saida02 As String


        ''' <summary>
        ''' Every field starts at 0 or an empty string, so a partly filled object still passes a
        ''' non-null value for each of the seven parameters.
        ''' </summary>
        Public Sub New()
            codigo = 0
            CH = String.Empty
            cor = String.Empty
            entrada01 = String.Empty
            saida01 = String.Empty
            entrada02 = String.Empty
            saida02 = String.Empty

        End Sub

    End Class

    Public Sub New()
        strInstrucao = String.Empty
    End Sub

    ''' <summary>
    ''' Returns the matching rows flattened into one list, seven strings per row in the order
    ''' codigo, CH, cor, entrada01, saida01, entrada02, saida02; with two matching rows the list has
    ''' 14 entries and the second row's cor is at index 9. An empty codigohorario returns every row;
    ''' otherwise viach chooses whether the value is matched against codigo (False) or ch (True). No
    ''' match gives an empty list, and an error gives a three-item list of "ERRO", the description
    ''' and the error number.
    ''' </summary>
    Public Function Retornadadoshorarios(codigohorario As String, tipobase As Integer, strConexao As String, viach As Boolean) As List(Of String)
        ' Declared outside Try so the Finally block can close whichever connections were created,
        ' even when construction itself throws.
        Dim con As SqlConnection = Nothing
        Dim myCon As MySqlConnection = Nothing
        Try

            con = New SqlConnection(strConexao)
            Dim cmd As SqlCommand = New SqlCommand(strInstrucao, con)

            myCon = New MySqlConnection(strConexao)
            Dim myCmd As MySqlCommand = New MySqlCommand(strInstrucao, myCon)

            Dim tabela As New DataTable
            Dim ds As New DataSet


            If codigohorario = "" Then
                strInstrucao = "SELECT * FROM horarios"
            Else
                If viach = False Then
                    strInstrucao = "SELECT * FROM horarios Where codigo = @codigo"
                Else
                    strInstrucao = "SELECT * FROM horarios Where ch = @codigo"
                End If
            End If

            ' The Integer tipobase is compared with the string "2" through VB's implicit
            ' conversion, so the value 2 selects MySQL.
            If tipobase = "2" Then
                myCmd.CommandText = strInstrucao
                myCmd.Connection = myCon
                ' The parameter is added even when the query has no placeholder (empty
                ' codigohorario), and its value is sent as a string in both filter modes.
                myCmd.Parameters.AddWithValue("@codigo", codigohorario)
                myCon.Open()

                Dim da As New MySqlDataAdapter(myCmd)
                da.Fill(ds)
                ' A single SELECT fills exactly one table, so Tables(0) is the whole result set.
                tabela = ds.Tables(0)

                myCon.Close()
            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con
                cmd.Parameters.AddWithValue("@codigo", codigohorario)
                con.Open()

                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                tabela = ds.Tables(0)

                con.Close()
            End If


            Dim ListaRetorno As New List(Of String)

            'RETORNA TABELA
            For Each dr As DataRow In tabela.Rows
                ' Columns are read by name, so the column order of SELECT * does not matter here;
                ' a NULL column becomes an empty string through ToString.
                ListaRetorno.Add(dr("codigo").ToString)
                ListaRetorno.Add(dr("CH").ToString)
                ListaRetorno.Add(dr("cor").ToString)
                ListaRetorno.Add(dr("entrada01").ToString)
                ListaRetorno.Add(dr("saida01").ToString)
                ListaRetorno.Add(dr("entrada02").ToString)
                ListaRetorno.Add(dr("saida02").ToString)

            Next

            Return ListaRetorno


        Catch ex As Exception

            Dim rL As New List(Of String)
            rL.Add("ERRO")
            rL.Add(Err.Description)
            ' Err.Number is an Integer converted implicitly to its string form to fit the list.
            rL.Add(Err.Number)
            Return rL

        Finally
            ' Closing again here means an exception between Open and Close still leaves no
            ' connection open.
            If myCon IsNot Nothing Then myCon.Close()
            If con IsNot Nothing Then con.Close()
        End Try
    End Function

    ''' <summary>
    ''' Lists every codigo in the table as an eight-digit zero-padded string, for example 42 becomes
    ''' "00000042". An empty table gives the single entry "NAOENCONTRADO", and an error gives a
    ''' single entry made of "ERRO", the error number, " - " and the description.
    ''' </summary>
    Public Function Retornalistadecodigoscadastradoshorarios(cnpjcliente As String, tipobase As Integer, strConexao As String) As List(Of String)
        Try


            Dim con As SqlConnection = New SqlConnection(strConexao)
            Dim cmd As SqlCommand = New SqlCommand(strInstrucao, con)

            Dim myCon As MySqlConnection = New MySqlConnection(strConexao)
            Dim myCmd As MySqlCommand = New MySqlCommand(strInstrucao, myCon)

            Dim tabela As New DataTable
            Dim ds As New DataSet

            ' Only the codigo column is read, with no WHERE clause, so every row contributes one
            ' entry.
            strInstrucao = "SELECT codigo FROM horarios"

            If tipobase = "2" Then
                myCmd.CommandText = strInstrucao
                myCmd.Connection = myCon
                myCon.Open()

                Dim da As New MySqlDataAdapter(myCmd)
                da.Fill(ds)
                tabela = ds.Tables(0)

                myCon.Close()
            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con
                con.Open()

                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                tabela = ds.Tables(0)

                con.Close()
            End If

            If tabela.Rows.Count = 0 Then
                Dim products As New List(Of String)
                products.Add("NAOENCONTRADO")
                Return products
            End If

            Dim ListaRetorno As New List(Of String)

            'RETORNA TABELA
            For Each dr As DataRow In tabela.Rows

                Dim idxml As String

                idxml = dr("codigo").ToString

                ' Int converts the text to a number and truncates it before Format pads it to
                ' eight digits; a value with more than eight digits is printed in full.
                ListaRetorno.Add(Format(Int(idxml), "0000000#"))

            Next

            Return ListaRetorno


        Catch ex As Exception

            ' Here the error is packed into one string, so callers test for the "ERRO" prefix
            ' instead of a separate first element as in Retornadadoshorarios.
            Dim rL As New List(Of String)
            rL.Add("ERRO" & Err.Number & " - " & Err.Description)
            Return rL

        End Try
    End Function


    ''' <summary>
    ''' Overwrites CH, cor and both entrada/saida pairs of the row whose codigo equals
    ''' horarios.codigo; the codigo itself never changes. Returns "1" once the statement runs, also
    ''' when no row has that codigo, because the affected-row count from ExecuteNonQuery is not
    ''' read. On error it returns "ERRO: Atualizando Usuário: " plus the first 100 characters of the
    ''' description.
    ''' </summary>
    Public Function Atualizarhorario(horarios As horariosObj, tipobase As Integer, strConexao As String) As String


        Dim con As SqlConnection = New SqlConnection(strConexao)
        Dim cmd As SqlCommand = New SqlCommand(strInstrucao, con)

        Dim myCon As MySqlConnection = New MySqlConnection(strConexao)
        Dim myCmd As MySqlCommand = New MySqlCommand(strInstrucao, myCon)

        Try

            ' The WHERE uses codigo alone, and all six other columns are replaced, including with
            ' empty strings left by the horariosObj constructor for fields the caller did not set.
            strInstrucao = "UPDATE horarios SET CH = @CH , cor = @cor , entrada01 = @entrada01 , saida01 = @saida01 ,  entrada02 = @entrada02 , saida02 = @saida02  Where codigo = @codigo"

            If tipobase = "2" Then

                myCmd.CommandText = strInstrucao
                myCmd.Connection = myCon
                myCmd.Parameters.AddWithValue("@codigo", horarios.codigo)
                myCmd.Parameters.AddWithValue("@CH", horarios.CH)
                myCmd.Parameters.AddWithValue("@cor", horarios.cor)
                myCmd.Parameters.AddWithValue("@entrada01", horarios.entrada01)
                myCmd.Parameters.AddWithValue("@saida01", horarios.saida01)
                myCmd.Parameters.AddWithValue("@entrada02", horarios.entrada02)
                myCmd.Parameters.AddWithValue("@saida02", horarios.saida02)
                myCon.Open()
                myCmd.ExecuteNonQuery()
                myCon.Close()
                Return "1"

            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con
                cmd.Parameters.AddWithValue("@codigo", horarios.codigo)
                cmd.Parameters.AddWithValue("@CH", horarios.CH)
                cmd.Parameters.AddWithValue("@cor", horarios.cor)
                cmd.Parameters.AddWithValue("@entrada01", horarios.entrada01)
                cmd.Parameters.AddWithValue("@saida01", horarios.saida01)
                cmd.Parameters.AddWithValue("@entrada02", horarios.entrada02)
                cmd.Parameters.AddWithValue("@saida02", horarios.saida02)
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
                Return "1"

            End If

        Catch ex As Exception
            Dim strerro As String = Err.Description
            Return "ERRO: Atualizando Usuário: " & Mid(strerro, 1, 100)
        Finally
            ' Runs after the Return inside Try as well, closing both connections whichever branch
            ' was taken.
            myCon.Close()
            con.Close()
        End Try

    End Function


    ''' <summary>
    ''' Deletes the row with the given codigo and returns True whenever the statement runs without
    ''' an exception, including when no row matched; any exception inside Try yields False and the
    ''' error text is discarded.
    ''' </summary>
    Public Function Excluirhorario(codigo As Integer, tipobase As Integer, strConexao As String) As Boolean

        Dim con As SqlConnection = New SqlConnection(strConexao)
        Dim cmd As SqlCommand = New SqlCommand(strInstrucao, con)

        Dim myCon As MySqlConnection = New MySqlConnection(strConexao)
        Dim myCmd As MySqlCommand = New MySqlCommand(strInstrucao, myCon)

        strInstrucao = "DELETE FROM horarios WHERE codigo = @codigo"

        Try

            If tipobase = "2" Then

                myCmd.CommandText = strInstrucao
                myCmd.Connection = myCon
                myCmd.Parameters.AddWithValue("@codigo", codigo)
                myCon.Open()
                myCmd.ExecuteNonQuery()
                myCon.Close()
            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con
                cmd.Parameters.AddWithValue("@codigo", codigo)
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
            End If

            Return True

        Catch ex As Exception
            Return False

        Finally
            myCon.Close()
            con.Close()
        End Try


    End Function


    ''' <summary>
    ''' Deletes every row of horarios with no filter; True means the DELETE ran and False that an
    ''' exception occurred inside Try.
    ''' </summary>
    Public Function ExcluirTodososhorarios(tipobase As Integer, strConexao As String) As Boolean

        Dim con As SqlConnection = New SqlConnection(strConexao)
        Dim cmd As SqlCommand = New SqlCommand(strInstrucao, con)

        Dim myCon As MySqlConnection = New MySqlConnection(strConexao)
        Dim myCmd As MySqlCommand = New MySqlCommand(strInstrucao, myCon)

        strInstrucao = "DELETE FROM horarios"

        Try

            If tipobase = "2" Then

                myCmd.CommandText = strInstrucao
                myCmd.Connection = myCon
                myCon.Open()
                myCmd.ExecuteNonQuery()
                myCon.Close()
            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
            End If

            Return True

        Catch ex As Exception
            Return False

        End Try


    End Function


    ''' <summary>
    ''' Inserts one row with positional VALUES and no column list, so the table must have exactly
    ''' these seven columns in the order codigo, CH, cor, entrada01, saida01, entrada02, saida02.
    ''' The caller supplies codigo; success returns "1" and any failure returns "ERRO: Não foi
    ''' possível SALVAR horario! " with up to 100 characters of the description.
    ''' </summary>
    Public Function Gravarhorario(horarios As horariosObj, tipobase As Integer, strConexao As String) As String

        Dim con As SqlConnection = New SqlConnection(strConexao)
        Dim cmd As SqlCommand = New SqlCommand(strInstrucao, con)

        Dim myCon As MySqlConnection = New MySqlConnection(strConexao)
        Dim myCmd As MySqlCommand = New MySqlCommand(strInstrucao, myCon)

        Try

            strInstrucao = "INSERT INTO horarios VALUES(@codigo,  @CH, @cor ,@entrada01 , @saida01 ,@entrada02 , @saida02  )"

            If tipobase = "2" Then

                myCmd.CommandText = strInstrucao
                myCmd.Connection = myCon
                myCmd.Parameters.AddWithValue("@codigo", horarios.codigo)
                myCmd.Parameters.AddWithValue("@CH", horarios.CH)
                myCmd.Parameters.AddWithValue("@cor", horarios.cor)
                myCmd.Parameters.AddWithValue("@entrada01", horarios.entrada01)
                myCmd.Parameters.AddWithValue("@saida01", horarios.saida01)
                myCmd.Parameters.AddWithValue("@entrada02", horarios.entrada02)
                myCmd.Parameters.AddWithValue("@saida02", horarios.saida02)
                myCon.Open()
                myCmd.ExecuteNonQuery()
                myCon.Close()

            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con
                cmd.Parameters.AddWithValue("@codigo", horarios.codigo)
                cmd.Parameters.AddWithValue("@CH", horarios.CH)
                cmd.Parameters.AddWithValue("@cor", horarios.cor)
                cmd.Parameters.AddWithValue("@entrada01", horarios.entrada01)
                cmd.Parameters.AddWithValue("@saida01", horarios.saida01)
                cmd.Parameters.AddWithValue("@entrada02", horarios.entrada02)
                cmd.Parameters.AddWithValue("@saida02", horarios.saida02)
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()

            End If

            Return "1"

        Catch ex As Exception
            Dim strerro As String = Err.Description
            Return "ERRO: Não foi possível SALVAR horario! " & Mid(Err.Description, 1, 100)
        Finally
            myCon.Close()
            con.Close()
        End Try


    End Function


    ''' <summary>
    ''' Returns the highest codigo, or 0 when the table is empty: MAX over no rows yields NULL,
    ''' which ToString turns into "" and the loop maps to 0. With codes 1, 3 and 7 it returns 7.
    ''' Errors return -1, the string "-1" being converted to the Integer return type.
    ''' </summary>
    Public Function RetornaMaiorcodigoCadastradohorarios(tipobase As Integer, strConexao As String) As Integer

        Dim tabela As New DataTable
        Dim ds As New DataSet

        Dim con As SqlConnection = New SqlConnection(strConexao)
        Dim cmd As SqlCommand = New SqlCommand(strInstrucao, con)

        Dim myCon As MySqlConnection = New MySqlConnection(strConexao)
        Dim myCmd As MySqlCommand = New MySqlCommand(strInstrucao, myCon)

        Try

            strInstrucao = "SELECT max(codigo) FROM horarios"

            If tipobase = "2" Then

                myCmd.CommandText = strInstrucao
                myCmd.Connection = myCon
                myCon.Open()

                Dim da As New MySqlDataAdapter(myCmd)
                da.Fill(ds)
                tabela = ds.Tables(0)

                myCon.Close()

            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con
                con.Open()

                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                tabela = ds.Tables(0)

                con.Close()
            End If


            ' An aggregate query returns one row, so the loop returns on its first pass; the
            ' Return after the loop applies only if no row came back.
            For Each dr As DataRow In tabela.Rows
                If dr.Item(0).ToString = "" Then
                    Return 0
                Else
                    Return Convert.ToInt32(dr.Item(0).ToString)
                End If
            Next

            Return "-1"

        Catch ex As Exception
            Dim strerro As String = Err.Description & " " & Err.Number
            Return "-1"
        End Try

    End Function

    ''' <summary>
    ''' Reports whether a row with the given codigo exists: "1" for one or more matches, "0" for
    ''' none, and "ERRO: " plus up to 100 characters of the description on failure. The code is
    ''' passed as a string parameter, leaving any conversion to the database.
    ''' </summary>
    Public Function verificasecodigohorariosexiste(codigohorarios As String, tipobase As Integer, strConexao As String) As String

        Dim tabela As New DataTable
        Dim ds As New DataSet


        Dim con As SqlConnection = New SqlConnection(strConexao)
        Dim cmd As SqlCommand = New SqlCommand(strInstrucao, con)

        Dim myCon As MySqlConnection = New MySqlConnection(strConexao)
        Dim myCmd As MySqlCommand = New MySqlCommand(strInstrucao, myCon)

        Try

            strInstrucao = "SELECT * FROM horarios where codigo = @codigo"

            If tipobase = "2" Then

                myCmd.CommandText = strInstrucao
                myCmd.Connection = myCon
                myCmd.Parameters.AddWithValue("@codigo", codigohorarios)
                myCon.Open()

                Dim da As New MySqlDataAdapter(myCmd)
                da.Fill(ds)
                tabela = ds.Tables(0)

                myCon.Close()

            Else

                cmd.CommandText = strInstrucao
                cmd.Connection = con
                cmd.Parameters.AddWithValue("@codigo", codigohorarios)
                con.Open()

                Dim da As New SqlDataAdapter(cmd)
                da.Fill(ds)
                tabela = ds.Tables(0)

                con.Close()

            End If


            If tabela.Rows.Count = 0 Then
                Return "0"
            End If


            Return "1"

        Catch ex As Exception
            Dim strerro As String = Err.Description
            Return "ERRO: " & Mid(strerro, 1, 100)
        End Try


    End Function

End Class
