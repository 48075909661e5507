''' <summary>
''' Routes one lookup to a per-entity data class chosen by a numeric search type. The search mode,
''' the search text, the database type and the encrypted connection string pass through unchanged,
''' and the data class's list comes back as is. The users, employees, workloads, companies,
''' presentations and vacations searchers are built once per instance and reused. Dadosclientes,
''' Dadosturmas and Dadosservicos are created anew on every call.
''' </summary>
Public Class FuncoesLocaliza
    Private posdestino As Integer

    ''' <summary>
    ''' These searchers are created with the FuncoesLocaliza instance and shared by every call made
    ''' on it, so any state a searcher keeps carries over from one call to the next.
    ''' </summary>
    Private ClassebuscaFuncionarios As New Dadosfuncionarios
    Private ClassebuscaCargaHorarias As New Dadoscargahorarias
    Private classebuscausuarios As New Dadosusuarios
    Private classebuscaempresas As New Dadosempresas
    Private classebuscaferias As New Dadosferias
    Private classebuscaapresentacoes As New Dadosapresentacoes
    ''' <summary>
    ''' Dispatches one search by tipobusca to the matching data class and returns its result list. A
    ''' tipobusca with no call below returns an empty list, not Nothing.
    ''' </summary>
    Public Function RealizabuscaeRetornaLista(tipobusca As Integer, modobusca As Integer, strbusca As String, somenteativos As Boolean, tipobasedados As Integer, ConexaoClienteCrypt As String) As List(Of String)
        Dim listadevolver As New List(Of String)
        Select Case tipobusca
            Case 1
                ' The clients search takes no somenteativos argument, so inactive records are not
                ' filtered out here either.
                listadevolver = New Dadosclientes().Localizarclientes(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt)
            Case 3
                listadevolver = classebuscausuarios.Localizarusuarios(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt, somenteativos)
            Case 5
                listadevolver = ClassebuscaFuncionarios.Localizarfuncionarios(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt, somenteativos)
            Case 6
                listadevolver = ClassebuscaCargaHorarias.Localizarcargahorarias(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt, somenteativos)
            Case 8
                listadevolver = classebuscaempresas.Localizarempresas(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt, somenteativos)
            Case 30
                ' This search takes no somenteativos argument, so the active-only flag has no
                ' effect for tipobusca 30.
                listadevolver = classebuscaapresentacoes.Localizarapresentacoes(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt)
            Case 31
                listadevolver = classebuscaferias.Localizarferias(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt, somenteativos)
            Case 19
                ' Types 19 and 4 also build a new data object on each call and do not pass
                ' somenteativos.
                listadevolver = New Dadosturmas().Localizarturmas(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt)
            Case 4
                listadevolver = New Dadosservicos().Localizarservicos(modobusca, strbusca, tipobasedados, ConexaoClienteCrypt)
            Case 7

        End Select
        Return listadevolver
    End Function
End Class
