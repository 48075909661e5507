''' <summary>
''' Reads and writes values in a file named config.ini through the Windows profile-string API.
''' LerINI and EscreveINI wrap the two API calls. Every other function adds the file name to a
''' caller-given directory and uses one fixed section (Opcoes, Geral, OpcoesTexto or their Folha
''' counterparts). The readers convert the text to Integer, Boolean or String and turn a missing key
''' into 0, False or "". The Boolean writers turn a numeric key into at least two digits before
''' writing, so their readers must be given keys in that form.
''' </summary>
Module INI
    ''' <summary>
    ''' A Declare with no Ansi or Unicode keyword marshals strings as ANSI, so characters outside
    ''' the system code page may not round-trip. The value goes in only (LPStr): a Declare's plain
    ''' ByVal String is copied back after the call, which Mono does with the wrong length for a
    ''' value with accents.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileString" (ByVal lpApplicationName As String, ByVal lpKeyName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' The API copies at most nSize minus one characters into the StringBuilder and returns how
    ''' many it copied.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Public Function LerINI(ByVal strKey As String, ByVal strItem As String, ByVal strIniFile As String) As String
        ' The capacity of 255 matches the nSize passed below, so a stored value longer than 254
        ' characters comes back truncated.
        Dim strBuf As New System.Text.StringBuilder(255)
        ' With an empty default, a missing file, section or key reads as "", which is what the
        ' typed readers below test for.
        Dim intVal As Integer = GetPrivateProfileString(strKey, strItem, "", strBuf, 255, strIniFile)
        LerINI = strBuf.ToString()
    End Function

    ''' <summary>
    ''' The API returns nonzero on success, so this yields True when the write succeeded and False
    ''' when it failed.
    ''' </summary>
    Public Function EscreveINI(ByVal strKey As String, ByVal strItem As String, ByVal strValue As String, ByVal strIniFile As String) As Boolean
        Return (CBool(WritePrivateProfileString(strKey, strItem, strValue, strIniFile)))
    End Function
    'Funções correlatas -----
    Public Function retornaopcaointpadrao(numerochave As String, caminhoarquivo As String) As Integer

        ' The folder is joined without a separator, so it must end with one: "C:\app\" gives
        ' "C:\app\config.ini".
        Dim arquivo As String = caminhoarquivo & "config.ini"
        Dim retornoseguranca As String = LerINI("Opcoes", numerochave, arquivo)
        If retornoseguranca = "" Then
            Return 0
        End If

        ' CInt rounds numeric text ("12.6" gives 13) and throws on non-numeric text such as "abc".
        Return CInt(retornoseguranca)
    End Function
    Public Function retornaopcaopadrao(numerochave As String, caminhoarquivo As String) As Boolean

        Dim arquivo As String = caminhoarquivo & "config.ini"
        Dim retornoseguranca As String = LerINI("Geral", numerochave, arquivo)
        If retornoseguranca = "" Then
            Return False
        End If

        ' CBool accepts "True" or "False", as CStr writes them, or a number where "0" is False and
        ' any other number is True; any other text throws.
        Return CBool(retornoseguranca)
    End Function

    Public Function retornaopcaotextopadrao(numerochave As String, caminhoarquivo As String) As String

        Dim arquivo As String = caminhoarquivo & "config.ini"
        Dim retornoseguranca As String = LerINI("OpcoesTexto", numerochave, arquivo)
        If retornoseguranca = "" Then
            Return ""
        End If

        Return retornoseguranca
    End Function

    Public Function gravaropcaopadrao(numerochave As String, valor As Boolean, caminhoarquivo As String) As Boolean
        Dim arquivo As String = caminhoarquivo & "config.ini"
        ' The key passes through Double and the "0#" format, so "3" is written as "03", and a
        ' non-numeric key throws FormatException. The value is stored as the text "True" or
        ' "False".
        Dim retornoseguranca As String = CStr(EscreveINI("Geral", Format(Convert.ToDouble(numerochave), "0#"), CStr(valor), arquivo))
        Dim valorretornar As String = LerINI("Geral", numerochave, arquivo)
        If retornoseguranca = "" Then
            Return False
        End If

        ' The write's Boolean went through CStr and comes back through CBool, so the result is the
        ' success flag of EscreveINI.
        Return CBool(retornoseguranca)
    End Function
    Public Function gravaropcaotextopadrao(nomechave As String, valor As String, caminhoarquivo As String) As Boolean
        Dim arquivo As String = caminhoarquivo & "config.ini"
        ' The key and the text value are written exactly as given, with no reformatting.
        Dim retornoseguranca As String = CStr(EscreveINI("OpcoesTexto", nomechave, valor, arquivo))
        Dim valorretornar As String = LerINI("OpcoesTexto", nomechave, arquivo)

        If retornoseguranca = "" Then
            Return False
        End If

        Return CBool(retornoseguranca)
    End Function
    Public Function gravaropcaointpadrao(chave As String, valor As Integer, caminhoarquivo As String) As Boolean
        Dim arquivo As String = caminhoarquivo & "config.ini"
        ' The integer is stored as decimal text (42 becomes "42"), which retornaopcaointpadrao
        ' reads back from the same section.
        Return EscreveINI("Opcoes", chave, CStr(valor), arquivo)
    End Function

    'OPCOES FOLHA
    Public Function retornaopcaointpadraoFolha(numerochave As String, caminhoarquivo As String) As Integer

        Dim arquivo As String = caminhoarquivo & "config.ini"
        Dim retornoseguranca As String = LerINI("OpcoesFolha", numerochave, arquivo)
        If retornoseguranca = "" Then
            Return 0
        End If

        ' The conversion rules are the same as in retornaopcaointpadrao, so text that is not
        ' numeric throws here as well.
        Return CInt(retornoseguranca)
    End Function
    Public Function retornaopcaopadraoFolha(numerochave As String, caminhoarquivo As String) As Boolean

        Dim arquivo As String = caminhoarquivo & "config.ini"
        Dim retornoseguranca As String = LerINI("GeralFolha", numerochave, arquivo)
        If retornoseguranca = "" Then
            Return False
        End If

        Return CBool(retornoseguranca)
    End Function

    Public Function retornaopcaotextopadraoFolha(numerochave As String, caminhoarquivo As String) As String

        Dim arquivo As String = caminhoarquivo & "config.ini"
        Dim retornoseguranca As String = LerINI("OpcoesTextoFolha", numerochave, arquivo)
        If retornoseguranca = "" Then
            Return ""
        End If

        Return retornoseguranca
    End Function

    Public Function gravaropcaopadraoFolha(numerochave As String, valor As Boolean, caminhoarquivo As String) As Boolean
        Dim arquivo As String = caminhoarquivo & "config.ini"
        ' The key must parse as a 16-bit integer: "7" becomes "07", "3.5" throws FormatException
        ' and "40000" throws OverflowException.
        Dim retornoseguranca As String = CStr(EscreveINI("GeralFolha", Format(Convert.ToInt16(numerochave), "0#"), CStr(valor), arquivo))
        Dim valorretornar As String = LerINI("GeralFolha", numerochave, arquivo)
        If retornoseguranca = "" Then
            Return False
        End If

        Return CBool(retornoseguranca)
    End Function
    Public Function gravaropcaotextopadraoFolha(nomechave As String, valor As String, caminhoarquivo As String) As Boolean
        Dim arquivo As String = caminhoarquivo & "config.ini"
        Dim retornoseguranca As String = CStr(EscreveINI("OpcoesTextoFolha", nomechave, valor, arquivo))
        Dim valorretornar As String = LerINI("OpcoesTextoFolha", nomechave, arquivo)

        If retornoseguranca = "" Then
            Return False
        End If

        Return CBool(retornoseguranca)
    End Function
    ''' <summary>
    ''' Unlike gravaropcaointpadrao, this discards the success flag of the write, so a failed write
    ''' goes unnoticed by callers.
    ''' </summary>
    Public Sub gravaropcaointpadraoFolha(chave As String, valor As Integer, caminhoarquivo As String)
        Dim arquivo As String = caminhoarquivo & "config.ini"
        EscreveINI("OpcoesFolha", chave, CStr(valor), arquivo)
    End Sub

End Module
