''' <summary>
''' Builds SQLite connection strings for database files in the application's base folder, either one
''' file per company tax number or one fixed file, and checks whether a file exists. App_Path
''' supplies that folder with a trailing separator, which both connection builders rely on.
''' </summary>
Module FuncoesGerais
    Public Criptografia As New zalratec.Criptografia
    Public Function strConexaobasesdedadosSQLite(ByVal CNPJ As String) As String
        ' Strips CNPJ punctuation so each company gets its own file, e.g. "12.345/0001-90" gives
        ' baseoffline12345000190.db.
        CNPJ = CNPJ.Replace(".", "")
        CNPJ = CNPJ.Replace("/", "")
        CNPJ = CNPJ.Replace("\", "")
        CNPJ = CNPJ.Replace("-", "")
        CNPJ = CNPJ.Trim
        Return "Data Source=" & App_Path() & "baseoffline" & CNPJ & ".db;Version=3;New=True;Compress=True;"
    End Function
    Public Function strConexaobasesdedadosSQLiteFIXA() As String
        Return "Data Source=" & App_Path() & "baseoffline.db;Version=3;New=True;Compress=True;"
    End Function

    Public Function ArquivoExiste(arq As String) As Boolean
        Try
            ArquivoExiste = System.IO.File.Exists(arq)
        Catch ex As Exception
            Select Case CStr(Err.Number)
                Case "12"
                Case Else
            End Select
            ' Any exception ends in False, the same answer as for a missing file.
            ArquivoExiste = False
        End Try
    End Function

    Public Function App_Path() As String
        App_Path = AppDomain.CurrentDomain.BaseDirectory

        ' Guarantees a trailing separator, since callers append file names directly, as in
        ' "baseoffline.db".
        If Right(App_Path, 1) = "\" Or Right(App_Path, 1) = "/" Then
            ' Exit Function keeps the value already assigned, so a base directory that ends in a
            ' separator comes back unchanged.
            Exit Function
        End If
        ' For example, "C:\app" becomes "C:\app\" on Windows.
        App_Path = App_Path & IO.Path.DirectorySeparatorChar
    End Function
End Module
