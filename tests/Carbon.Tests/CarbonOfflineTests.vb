Imports CarbonOffline

' Each test makes the offline base of its own CNPJ in App_Path (the tests' folder) and deletes the files it made.
Public Class CarbonOfflineTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh Guid's hash code, as eight hex digits, gives each test instance its own CNPJ. For
    ''' example, a hash of -1 gives "99.FFFFFFFF/0001-90", so parallel or repeated runs do not share
    ''' an offline base.
    ''' </summary>
    Private ReadOnly cnpj As String = "99." & Guid.NewGuid().GetHashCode().ToString("X8") & "/0001-90"
    ''' <summary>
    ''' Field initializers run before the constructor body, so GuardaPasta is called before the base
    ''' below is created. The action it returns is kept for Dispose.
    ''' </summary>
    Private ReadOnly restaura As Action = GuardaPasta(Function(a) a.Contains("baseoffline"))

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts from an offline base
        ' created just for it.
        Assert.True(New DadosLocalDBLite().CriarBasedeDadosOffline(cnpj, "", False))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each test, including failed ones, so the restore runs even
        ' when an assertion throws.
        restaura()
    End Sub

    <Fact>
    Public Sub PontoOffline_GravaLeNoDiaVerificaTresMinutosEExclui()
        Dim inseridos As New DadosInseridosOffline
        ' An empty base reports 0 as its highest code; a CNPJ with no base at all reports -1 (see
        ' the next test).
        Assert.Equal(0, inseridos.RetornaMaiorcodigoCadastradoinseridosOffline(cnpj))
        Assert.True(inseridos.GravarPontoInseridoOffline("15/03/2024", "08:00", 1, "7", "OFFLINE - Local: A", 20, cnpj))
        ' The mark just written is dated 15/03/2024, so it does not count as one of the last three
        ' minutes.
        Assert.False(inseridos.verificasecodigomarcounosultimos3minutos("7", cnpj))
        ' Dated and timed with the current clock, so the three-minute check for code "7" now finds
        ' it.
        Assert.True(inseridos.GravarPontoInseridoOffline(Format(Now, "dd/MM/yyyy"), Format(Now, "HH:mm"), 2, "7", "OFFLINE - Local: A", 20, cnpj))
        Assert.True(inseridos.verificasecodigomarcounosultimos3minutos("7", cnpj))
        ' The check is per employee code: "8" has no marks.
        Assert.False(inseridos.verificasecodigomarcounosultimos3minutos("8", cnpj))
        ' The highest stored code follows the codes passed as the third argument, 1 and 2.
        Assert.Equal(2, inseridos.RetornaMaiorcodigoCadastradoinseridosOffline(cnpj))
        ' The date query returns the six fields of the one matching row, in stored order.
        Assert.Equal({"1", "15/03/2024", "08:00", "7", "OFFLINE - Local: A", "20"}, inseridos.RetornalistainseridosOFFLINEnadata(New Date(2024, 3, 15), 2, "", cnpj))
        Assert.True(inseridos.ExcluirPontoOffline(cnpj, "1"))
        Dim restantes = inseridos.RetornadadosinseridosOFFLINE(cnpj, "")
        ' After mark 1 is deleted, the whole list is just the six fields of mark 2, starting with
        ' its code.
        Assert.Equal(6, restantes.Count)
        Assert.Equal("2", restantes(0))
        ' Filtering by the deleted code gives an empty list, not "ERRO", because the base itself
        ' exists.
        Assert.Empty(inseridos.RetornadadosinseridosOFFLINE(cnpj, "1"))
    End Sub

    <Fact>
    Public Sub PontoOffline_SemBaseDoCNPJ_DaErro()
        Dim inseridos As New DadosInseridosOffline
        ' No base is ever created for this CNPJ, so every call below takes its failure path.
        Dim outro As String = "88" & Guid.NewGuid().GetHashCode().ToString("X8")
        Assert.Equal(-1, inseridos.RetornaMaiorcodigoCadastradoinseridosOffline(outro))
        Assert.False(inseridos.GravarPontoInseridoOffline("15/03/2024", "08:00", 1, "7", "OFFLINE", 20, outro))
        ' Without a base, the listing returns a list whose first item is "ERRO" instead of
        ' throwing.
        Assert.Equal("ERRO", inseridos.RetornadadosinseridosOFFLINE(outro, "")(0))
    End Sub

    <Fact>
    Public Sub CopiaOffline_FuncionarioEUsuariosVoltamCampoACampo()
        Dim base As New DadosLocalDBLite
        ' Indexes holding flags. They are sent as "1" and read back from the offline base as
        ' "True".
        Dim marcas = {10, 25, 37, 40, 43, 46, 54, 60}
        Dim confere = Sub(funcionario As List(Of String))
                          Dim lido = base.Retornadadosfuncionarios("5", False, False, cnpj)
                          Assert.Equal(68, lido.Count)
                          For campo = 0 To 67
                              ' Flag fields must come back as "True"; every other field must match
                              ' what was sent, position for position, across all 68.
                              Assert.Equal(If(marcas.Contains(campo), "True", funcionario(campo)), lido(campo))
                          Next
                      End Sub
        ' as zalratec.Dadosfuncionarios gives it: 68 items, municipio, codmunicipio and bairro at 16-18, flags "1"/"0",
        ' preassinalado (59) and tiposalario (64) numbers
        Dim online = Enumerable.Range(0, 68).Select(Function(campo) If(campo = 0, "5", If(marcas.Contains(campo), "1", If(campo = 59 Or campo = 64, CStr(campo), "f" & campo)))).ToList()
        ' The employee is added from the list in the same layout the online data gives.
        Assert.Equal("1", base.AdicionarFuncionarioOffline(cnpj, online))
        confere(online)
        ' Prefixing "g" to every text field, for example "f7" to "gf7", changes each of them. The
        ' code "5", the flags and the numbers at 59 and 64 stay as they were, so the update is
        ' checked field by field.
        online = online.Select(Function(valor) If(valor.StartsWith("f"), "g" & valor, valor)).ToList()
        Assert.Equal("1", base.AtualizarFuncionarioOffline(cnpj, online, "5"))
        confere(online)
        ' a lista de digitais filtrada pelos setores permitidos leva só o setor igual, não "gf7 B"
        online(0) = "6" : online(7) = "gf7 B"
        ' Employee 6 has field 7 set to "gf7 B". This differs from the allowed sector only by a
        ' suffix, so it must be left out below.
        Assert.Equal("1", base.AdicionarFuncionarioOffline(cnpj, online))
        ' Each employee returned contributes two items: its code and field 67, which is "gf67"
        ' after the update.
        Assert.Equal({"5", "gf67"}, base.RetornalistaimpressoesativasFuncionarios("", New List(Of String) From {"gf7"}, True, "2", cnpj))

        ' Two users of nine fields each. Ana's field 8 is encrypted with the library's
        ' Crypto.Encrypt; Bia's is empty.
        Dim usuarios As New List(Of String) From {"3", "Ana", "01/01/2024", "1", "", "", "111.222.333-44", "", zalratec.Criptografia.Crypto.Encrypt("segredo", "CHAVE_CRIPTOGRAFIA"),
                                                  "4", "Bia", "01/01/2024", "1", "", "", "555.666.777-88", "", ""}
        Assert.Equal("1", base.AtualizarListadeusuariosOffline("2", "", cnpj, usuarios))
        Dim hoje As String = Format(Now, "dd/MM/yyyy")
        ' As read back, both dates become today's date, Ana's field 8 comes back decrypted as
        ' "segredo", and Bia's empty field 8 comes back as "123".
        Assert.Equal({"3", "Ana", hoje, "1", "", "", "111.222.333-44", "", "segredo", "4", "Bia", hoje, "1", "", "", "555.666.777-88", "", "123"}, base.Retornadadosusuarios("", cnpj))
    End Sub

    ' A senha que Dadosusuarios grava na base do cliente, copiada para a base offline como o programa copia
    ' (AtualizarUsuariosOffline), volta decifrada pelos dois leitores de usuarios.pass.
    <Fact>
    Public Sub UsuarioOffline_SenhaCopiadaDaBaseDoClienteVoltaDecifrada()
        ' The connection string this returns is what the client-side data calls below are given.
        Dim conexao As String = Sessao.Entrar()
        Try
            Assert.Equal("1", New zalratec.Dadosusuarios().AlteraSenhaUsuario("2", "segredo", 2, conexao))
            ' AtualizarUsuariosOffline takes no arguments and copies into the base named by this
            ' shared global, so the global must be set first.
            ConexaoClienteCNPJ = cnpj
            Assert.True(AtualizarUsuariosOffline())
            Dim base As New DadosLocalDBLite
            ' Index 8 is the password in both offline readers; each must return the plain text.
            Assert.Equal("segredo", base.Retornadadosusuarios("2", cnpj)(8))
            Assert.Equal("segredo", base.CarregadadosusuarioofflineSQLITE(cnpj, "2")(8))
            ' sem a base offline do CNPJ nada é copiado, e a cópia não diz que copiou
            ConexaoClienteCNPJ = "88" & Guid.NewGuid().GetHashCode().ToString("X8")
            Assert.False(AtualizarUsuariosOffline())
        Finally
            ' These globals are shared by every test in the process, so they are cleared even when
            ' an assertion fails.
            ConexaoClienteCrypt = "" : ConexaoClienteCNPJ = "" : CodigoUsuarioLogado = "" : NomeUsuarioLogado = "" : EmpresaUsuarioLogado = ""
        End Try
    End Sub

End Class
