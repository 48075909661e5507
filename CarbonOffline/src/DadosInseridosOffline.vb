Imports System.Globalization

' marcações de ponto feitas sem acesso ao servidor: tabela inseridos da base offline do CNPJ '
' (criada por DadosLocalDBLite.CriarBasedeDadosOffline), cada linha com os campos de zalratec.Dadosinseridos '
Public Class DadosInseridosOffline

    ''' <summary>
    ''' Gives the highest codigo in inseridos, which callers use to number the next marking.
    ''' </summary>
    Function RetornaMaiorcodigoCadastradoinseridosOffline(CNPJ As String) As Integer

        ' 0 sem marcações, -1 em erro '

        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            ' MAX always returns one row; on an empty table its value is NULL, which reaches the
            ' loop as "" and gives 0. Example: codes 3 and 7 give 7, so the next marking is 8.
            cmd.CommandText = "SELECT MAX(codigo) FROM inseridos"

            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            For Each row As DataRow In dt.Rows

                If row(0).ToString = "" Then

                    Return 0

                End If

                ' The return inside the loop reads only the single aggregate row; the final Return
                ' 0 is reached only if no row comes back.
                Return Convert.ToInt32(row(0).ToString)

            Next

            Return 0

        Catch ex As Exception

            Return -1

        End Try

    End Function

    ''' <summary>
    ''' The code is given by the caller, not generated. Because codigo is the INTEGER PRIMARY KEY, a
    ''' code already present makes the insert fail, and every failure shows only as False.
    ''' </summary>
    Function GravarPontoInseridoOffline(data As String, hora As String, codigo As Integer, codigofuncionario As String, motivo As String, origem As Integer, CNPJ As String) As Boolean

        ' data dd/MM/yyyy e hora HH:mm, como no servidor '

        Try

            Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
            conn.Open()
            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "INSERT INTO inseridos(codigo, data, hora, codigofuncionario, motivo, origem) VALUES (@codigo, @data, @hora, @codigofuncionario, @motivo, @origem)"
            cmd.Parameters.AddWithValue("@codigo", codigo)
            cmd.Parameters.AddWithValue("@data", data)
            cmd.Parameters.AddWithValue("@hora", hora)
            cmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)
            cmd.Parameters.AddWithValue("@motivo", motivo)
            cmd.Parameters.AddWithValue("@origem", origem)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Reads every offline marking of the employee and compares each with the current clock.
    ''' </summary>
    Function verificasecodigomarcounosultimos3minutos(codigofuncionario As String, CNPJ As String) As Boolean

        ' True quando o funcionário tem marcação offline a menos de 3 minutos de agora '

        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "SELECT data, hora FROM inseridos WHERE codigofuncionario = @codigofuncionario"
            cmd.Parameters.AddWithValue("@codigofuncionario", codigofuncionario)

            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            For Each row As DataRow In dt.Rows

                ' data and hora must be in exactly the form GravarPontoInseridoOffline stores; one
                ' row that does not parse throws, and the whole call then returns False.
                Dim marcacao As DateTime = DateTime.ParseExact(row("data").ToString & " " & row("hora").ToString, "dd/MM/yyyy HH:mm", CultureInfo.InvariantCulture)

                ' DateDiff counts minute boundaries crossed, not elapsed seconds: a marking at
                ' 10:15 checked at 10:17:59 gives 2 and returns True, checked at 10:18:00 gives 3.
                ' Abs makes markings timed after now count too.
                If Math.Abs(DateDiff(DateInterval.Minute, marcacao, Now)) < 3 Then

                    Return True

                End If

            Next

            Return False

        Catch ex As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Six slots per marking, in the order written below. On failure the list is "ERRO", the
    ''' description and the error number as text, so callers test slot 0 before reading rows.
    ''' </summary>
    Function RetornadadosinseridosOFFLINE(CNPJ As String, codigoinserido As String) As List(Of String)

        ' codigoinserido vazio retorna todas as marcações '

        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand

            If codigoinserido <> "" Then

                cmd.CommandText = "SELECT * FROM inseridos where codigo = @codigo"
                cmd.Parameters.AddWithValue("@codigo", codigoinserido)

            Else

                cmd.CommandText = "SELECT * FROM inseridos"

            End If

            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            Dim retorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                retorno.Add(row("codigo").ToString) ' 0 codigo'
                retorno.Add(row("data").ToString) ' 1 data'
                retorno.Add(row("hora").ToString) ' 2 hora'
                retorno.Add(row("codigofuncionario").ToString) ' 3 codigofuncionario'
                retorno.Add(row("motivo").ToString) ' 4 motivo'
                retorno.Add(row("origem").ToString) ' 5 origem'

            Next

            Return retorno

        Catch ex As Exception

            Dim strRetorno101 As New List(Of String)

            strRetorno101.Add("ERRO")
            strRetorno101.Add(Err.Description)
            strRetorno101.Add(Err.Number)

            Return strRetorno101

        End Try

    End Function

    ''' <summary>
    ''' CInt throws on text that is not a number, which returns False; a code that matches no row
    ''' still returns True.
    ''' </summary>
    Function ExcluirPontoOffline(CNPJ As String, codigo As String) As Boolean

        Try

            Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
            conn.Open()
            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "DELETE FROM inseridos WHERE codigo = @codigo"
            cmd.Parameters.AddWithValue("@codigo", CInt(codigo))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Rows match on text equality of data, so only markings stored with the same dd/MM/yyyy text
    ''' that Format produces are found. Rows and errors come back in the same six-slot and
    ''' three-item layouts as RetornadadosinseridosOFFLINE.
    ''' </summary>
    Function RetornalistainseridosOFFLINEnadata(dataconsulta As Date, tipobase As Integer, strConexao As String, CNPJ As String) As List(Of String)

        ' tipobase e strConexao são os do servidor: a base offline é a do CNPJ '

        Try

            Dim dt As New DataTable
            Dim ds As New DataSet

            Dim conn As New SQLite.SQLiteConnection(strConexaobasesdedadosSQLite(CNPJ))
            conn.Open()

            Dim cmd As SQLite.SQLiteCommand
            cmd = conn.CreateCommand
            cmd.CommandText = "SELECT * FROM inseridos where data = @data"
            cmd.Parameters.AddWithValue("@data", Format(dataconsulta, "dd/MM/yyyy"))

            Dim da As New SQLite.SQLiteDataAdapter(cmd)

            da.Fill(ds)
            dt = ds.Tables(0)

            conn.Close()

            Dim retorno As New List(Of String)

            For Each row As DataRow In dt.Rows

                retorno.Add(row("codigo").ToString) ' 0 codigo'
                retorno.Add(row("data").ToString) ' 1 data'
                retorno.Add(row("hora").ToString) ' 2 hora'
                retorno.Add(row("codigofuncionario").ToString) ' 3 codigofuncionario'
                retorno.Add(row("motivo").ToString) ' 4 motivo'
                retorno.Add(row("origem").ToString) ' 5 origem'

            Next

            Return retorno

        Catch ex As Exception

            Dim strRetorno101 As New List(Of String)

            strRetorno101.Add("ERRO")
            strRetorno101.Add(Err.Description)
            strRetorno101.Add(Err.Number)

            Return strRetorno101

        End Try

    End Function

End Class
