Public Class Conversor

    ''' <summary>
    ''' Cuts the flat list of sale or invoice items (13 strings an item, in the positional INSERT order of
    ''' itensvendas and itensnfe, hash left out) into the rows of a DataTable.
    ''' </summary>
    Public Function ConverterListaItensVendaParaDataTable(lista As List(Of String)) As DataTable
        Dim colunas As String() = {"codigo", "codigovenda", "tipoitem", "codigoitem", "nomeitem", "valor", "posicaonalista", "codigobarras", "qtd", "valorfinal", "aliquota", "medida", "datacadastro"}
        Dim tabela As New DataTable
        For Each coluna In colunas
            tabela.Columns.Add(coluna)
        Next
        For i = 0 To lista.Count - colunas.Length Step colunas.Length
            tabela.Rows.Add(lista.GetRange(i, colunas.Length).ToArray())
        Next
        Return tabela
    End Function

End Class
