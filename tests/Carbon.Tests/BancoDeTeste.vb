Imports System.IO
Imports MySqlConnector

''' <summary>
''' Bases de teste no MariaDB local (db/setup cria o usuário carbon): cada NovaBase é uma base nova,
''' criada a partir de db/carbon.sql, para as classes do zalratec com tipobase 2. As bases criadas
''' são apagadas quando os testes terminam (o xunit descarrega o AppDomain deles).
''' </summary>
Public Module BancoDeTeste

    Private Const Servidor As String = "server=127.0.0.1;user id=carbon;password=carbon"

    Public Function NovaBase() As String
        Dim pasta As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(pasta.FullName, "db", "carbon.sql"))
            pasta = pasta.Parent
        End While
        Dim nome As String = "carbon_teste_" & Guid.NewGuid().ToString("N")
        Executa("CREATE DATABASE " & nome & "; USE " & nome & ";" & vbLf & File.ReadAllText(Path.Combine(pasta.FullName, "db", "carbon.sql")))
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Executa("DROP DATABASE IF EXISTS " & nome)
        Return Servidor & ";database=" & nome
    End Function

    Private Sub Executa(sql As String)
        Using conexao As New MySqlConnection(Servidor)
            conexao.Open()
            Using comando As New MySqlCommand(sql, conexao)
                comando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module
