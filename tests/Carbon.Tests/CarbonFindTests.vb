Imports System.Windows.Forms
Imports zalratec

Public Class CarbonFindTests

    ' The controls are driven as a user does: typed into their own text boxes, clicked through their
    ' own buttons, inside a shown form.
    Private Shared Function Hospeda(controle As Control) As Form
        Dim janela As New Form
        janela.Controls.Add(controle)
        janela.Show()
        Return janela
    End Function

    Private Shared Function Filho(controle As Control, nome As String) As Control
        ' Searches the whole child tree, including nested containers, and takes the first match. A
        ' name that is not found gives an empty array, and indexing it throws, which fails the
        ' test at that point.
        Return controle.Controls.Find(nome, True)(0)
    End Function

    <Fact>
    Public Sub CarbonFind_BuscaFuncionarioPeloNomeEEscolhaDevolveOCodigo()
        Dim base As String = BancoDeTeste.NovaBase()
        Dim funcionario As New Dadosfuncionarios.funcionariosObj With {.codigo = 42, .nome = "MARIA DA SILVA"}
        Assert.Equal("1", New Dadosfuncionarios().Gravarfuncionarios(funcionario, 2, base))

        Dim busca As New CarbonFind.CarbonFind
        Dim janela As Form = Hospeda(busca)
        Dim recebidos As New List(Of String)
        ' Each TextChanged records the located code together with the control's Text. The final
        ' assertion therefore checks both how many notifications arrive and their order.
        AddHandler busca.TextChanged, Sub() recebidos.Add(busca.codigolocalizado & "|" & busca.Text)
        ' This call must come before typing and Buscar, because it is the only place the control
        ' is given the test base to search.
        busca.IniciaCarbonFind(5, True, 2, base, 2)
        Filho(busca, "txtbusca").Text = "silva"
        ' The search term is lower case and the stored name is upper case, yet the assertions
        ' below expect exactly that one row.
        busca.Buscar()
        Dim lista = DirectCast(Filho(busca, "listaresultado"), ListView)
        Assert.Equal(1, lista.Items.Count)
        Assert.Equal("MARIA DA SILVA", lista.Items(0).Text)
        ' Selecting the row raises "42|42". Closing afterwards raises "42|CANCELA" while keeping
        ' code 42 from the selection, so exactly those two entries are expected.
        DirectCast(Filho(busca, "cmdselecionar"), Button).PerformClick()
        DirectCast(Filho(busca, "cmdfechar"), Button).PerformClick()
        janela.Close()
        Assert.Equal({"42|42", "42|CANCELA"}, recebidos)
    End Sub

    <Fact>
    Public Sub CarbonSubCadastros_IncluiMotivoNaListaDoTipo()
        Dim base As String = BancoDeTeste.NovaBase()
        Dim editor As New CarbonFind.CarbonSubCadastros
        Dim janela As Form = Hospeda(editor)
        ' The type number passed here, 11, is the list the included description must land in.
        editor.IniciaJanelaSubCadastros(11, 2, base)
        Filho(editor, "txtdescricao").Text = "ATESTADO MEDICO"
        DirectCast(Filho(editor, "cmdincluir"), Button).PerformClick()
        janela.Close()
        Assert.Contains("ATESTADO MEDICO", New Dadossubcadastros().Retornalistasubcadastros(11, "2", base, False, False))
        ' The same description must not appear under type 5, so the entry is stored for the
        ' window's type only.
        Assert.DoesNotContain("ATESTADO MEDICO", New Dadossubcadastros().Retornalistasubcadastros(5, "2", base, False, False))
    End Sub
End Class
