Imports System.IO
Imports MySqlConnector

''' <summary>
''' Bases de teste no MariaDB local (db/setup cria o usuário carbon): cada NovaBase é uma base nova,
''' criada a partir de db/carbon.sql, para as classes do zalratec com tipobase 2.
''' </summary>
Public Module BancoDeTeste

    Public Function NovaBase() As String
        Dim pasta As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(pasta.FullName, "db", "carbon.sql"))
            pasta = pasta.Parent
        End While
        Dim nome As String = "carbon_teste_" & Guid.NewGuid().ToString("N")
        Dim script As String = File.ReadAllText(Path.Combine(pasta.FullName, "db", "carbon.sql"))
        Using conexao As New MySqlConnection("server=127.0.0.1;user id=carbon;password=carbon")
            conexao.Open()
            Using comando As New MySqlCommand("CREATE DATABASE " & nome & "; USE " & nome & ";" & vbLf & script, conexao)
                comando.ExecuteNonQuery()
            End Using
        End Using
        Return "server=127.0.0.1;user id=carbon;password=carbon;database=" & nome
    End Function

End Module
