Imports System.IO

Module FuncoesGerais
    ''' <summary>
    '''     Retorna o caminho onde está o EXE do programa, o path da aplicação
    ''' </summary>
    Function App_Path() As String
        Dim EXEPath As String = System.AppDomain.CurrentDomain.BaseDirectory()
        ' Adds the folder separator only when missing, so callers can append file names directly.
        If Mid(EXEPath, EXEPath.Length, 1) = "\" Or Mid(EXEPath, EXEPath.Length, 1) = "/" Then
            Return EXEPath
        Else
            Return EXEPath & IO.Path.DirectorySeparatorChar
        End If
    End Function

End Module
