' Activates the system for a company CNPJ, steps through lists of record codes, writes access
' permissions, locks or unlocks form inputs, fills date combos and filters employee records for
' the main screen. Activation goes through AtivarsistemaNovoCNPJ, which resets the configuration
' and calls Gerandodadosempresa to store the CNPJ offline and in the INI file; if that fails, it
' may pull the configuration from the server and then restart the application. VoltarRegistro and
' AvancarRegistro share one reply format: the first list item is a code, a text starting with
' "ERRO", or "NAOENCONTRADO", and problems are reported through FrmTelaPrincipal.StatusServidor.
' Employee data arrives as one flat list in which each record takes 68 consecutive entries.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Collections.Generic
Imports Newtonsoft.Json.Linq
Imports System.Web.HttpUtility
Imports Newtonsoft.Json
Imports CarbonFind
Imports Zen.Barcode.Core
Imports System.Security.Cryptography.X509Certificates
Imports System.Math
Imports CarbonOffline

Module FuncoesPrincipais

    Dim classeconfiguracoes As New zalratec.Dadosconfiguracoes
    Dim classeusuarios As New zalratec.Dadosusuarios

    Public Classebuscaoffline As New CarbonOffline.DadosLocalDBLite
    Public Utilitarios As New zalratec.Utilitarios

    Public carregandocondicoes As Boolean

    ''' <summary>
    ''' Returns "SISTEMA ATIVADO!" after requesting a restart, "" when the server configuration
    ''' loaded, an "ERRO: " text on an exception, or the Boolean True converted to the string "True"
    ''' when the company data was generated.
    ''' </summary>
    Public Function AtivarsistemaNovoCNPJ(novocnpj As String, razaosocial As String, strConexaoClienteCrypt As String, restaurapadroes As Boolean, carboncarregando As CarbonFind.CarbonCarregando, Height As Integer, width As Integer) As String
        Try
            ' Only a 15-character CNPJ gets a leading zero, becoming 16 characters; other lengths
            ' pass unchanged.
            If novocnpj.Length = 15 Then
                novocnpj = "0" & novocnpj
            End If
            Dim strConexaoServidor As String = StrConexaoclientesuso()
            classeconfiguracoes.Restauraconfiguracoespadraodosistema(novocnpj, App_Path, ConexaoClienteCrypt)
            ' The server branch below runs only when company data generation fails; on success the
            ' loading panel is hidden and the method returns before any restart.
            If Gerandodadosempresa(novocnpj, razaosocial, strConexaoClienteCrypt, carboncarregando, Height, width) Then
                carboncarregando.Visible = False : DoEvents()

                Return True
            End If
            If restaurapadroes Then
                ' A result of 1 means a configuration file exists on the server; the loader then
                ' reports "0" for a local save failure, "1" for success, or an error text
                ' otherwise.
                If classeconfiguracoes.Verificasearquivoconfiguracoesexiste(novocnpj, strConexaoServidor) = 1 Then
                    Dim retornobuscaconfiguracoes As String = "0"
                    retornobuscaconfiguracoes = classeconfiguracoes.Carregaarquivoconfiguracoesservidor(novocnpj, App_Path, strConexaoServidor)
                    If retornobuscaconfiguracoes = "0" Then
                        MsgBox("Erro ao SALVAR Configurações neste local:" & Chr(13) & App_Path, vbExclamation, nomeaplicativo)
                    ElseIf retornobuscaconfiguracoes = "1" Then
                        Return ""
                    Else
                        MsgBox("Erro ao Carregar Configurações Gravadas no Servidor!" & Chr(13) & retornobuscaconfiguracoes, vbExclamation, nomeaplicativo)
                    End If
                End If
            End If

            ' Reached after a failed generation whenever the server load did not return "1",
            ' including when restaurapadroes is False.
            Application.Restart()

            Return "SISTEMA ATIVADO!"
        Catch ex As Exception
            ' Also catches exceptions thrown by the first steps of Gerandodadosempresa, which run
            ' before its own Try.
            Return "ERRO: " & Err.Number & " " & Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Returns True once the CNPJ, the encrypted connection string and the base type are written to
    ''' the INI file; a failure inside its Try returns False, which sends the caller into its
    ''' server-configuration branch.
    ''' </summary>
    Private Function Gerandodadosempresa(novocnpj As String, razaosocial As String, strConexaoClienteCrypt As String, carboncarregando As CarbonFind.CarbonCarregando, Height As Integer, Width As Integer) As Boolean

        IniciaCarbonCarregando(carboncarregando, "Configurando o Sistema..." & Chr(13) & "Aguarde! O aplicativo será Reiniciado!", Height, Width)

        'PRIMEIRO SALVAMOS ALGUNS DADOS NO XML DE CONFIGURACOES UTILIZADOS PELO SISTEMA
        Dim classeconfiguaracoes As New zalratec.Dadosconfiguracoes
        ' The shared ConexaoClienteCNPJ gets a leading zero here, and that padded value, not
        ' novocnpj, keys the configuration check and save on the next lines.
        ConexaoClienteCNPJ = "0" & ConexaoClienteCNPJ
        If classeconfiguaracoes.Verificasearquivoconfiguracoesexiste(ConexaoClienteCNPJ, StrConexaoclientesuso) = False Then
            classeconfiguaracoes.Gravarconfiguracoes(ConexaoClienteCNPJ, App_Path, StrConexaoclientesuso)
        End If

        Try
            'AQUI CRIAO ARQUIVO OFFLINE APENAS PARA GARANTIR O CNPJ SELECIONADO
            Try
                ' Errors while creating the offline file are swallowed so the registration steps
                ' still run.
                CriarArquivoOfflineParaoCNPJ(novocnpj, carboncarregando, Height, Width)
            Catch ex As Exception

            End Try
            Dim Ultimaempresa As New List(Of String)
            Ultimaempresa = Classebuscaoffline.RetornaDadosCNPJCadastrado(novocnpj)

            ' Nothing means the CNPJ is not stored offline yet, so it is inserted; otherwise entry
            ' 0 is the stored code, entry 1 is passed back unchanged and entry 2 is the stored
            ' company name, which is updated only when it differs.
            If IsNothing(Ultimaempresa) Then
                Classebuscaoffline.GravarCNPJemuso(novocnpj, razaosocial)
            Else
                Dim codigoultimaempresa As String = Ultimaempresa(0)
                If razaosocial <> Ultimaempresa(2) Then
                    Classebuscaoffline.AlterarCNPJemuso(codigoultimaempresa, razaosocial, Ultimaempresa(1))
                End If
            End If

            classeconfiguracoes.Escreve_INI("CNPJUSO", "01", novocnpj, App_Path)
            ' The connection string is stored encrypted under STRCON, next to CNPJUSO and TIPOBASE
            ' in the same section "01".
            Dim strconexao As String = zalratec.Criptografia.Crypto.Encrypt(strConexaoClienteCrypt, "CHAVE_CRIPTOGRAFIA_AQUI")
            classeconfiguracoes.Escreve_INI("STRCON", "01", strconexao, App_Path)

            classeconfiguracoes.Escreve_INI("TIPOBASE", "01", tipobasedados, App_Path)

            Return True
        Catch ex As Exception
            Dim mensagem As String = Err.Description
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns the code before codigoaverificar, the highest code when codigoaverificar is not
    ''' numeric, or "" after writing an error to the status bar.
    ''' </summary>
    Public Function VoltarRegistro(listacodigoscadastros As List(Of String), codigoaverificar As String) As String
        ' An error entry is "ERRO" followed by a two-character number in positions 5 and 6; number
        ' 5 means the server could not be reached.
        If Mid(listacodigoscadastros(0), 1, 4) = "ERRO" Then
            If Int(Mid(listacodigoscadastros(0), 5, 2)) = 5 Then
                FrmTelaPrincipal.StatusServidor.Text = "NÃO FOI POSSÍVEL CONECTAR AO SERVIDOR - VERIFIQUE SUA CONEXÃO COM A INTERNET!"
            Else
                FrmTelaPrincipal.StatusServidor.Text = listacodigoscadastros(0)
            End If
            Return ""
        End If
        If listacodigoscadastros(0) = "NAOENCONTRADO" Then
            FrmTelaPrincipal.StatusServidor.Text = "NÃO HÁ REGISTROS! NÃO É POSSÍVEL VOLTAR"
            Return ""
        End If
        ' Sorts the caller's list in place, as text, before codes are picked by position.
        listacodigoscadastros.Sort(Function(x, y) x.CompareTo(y))
        If Not IsNumeric(codigoaverificar) Then
            ' With equal-width codes "0003","0007","0012" the last sorted entry is the highest,
            ' giving "12".
            codigoaverificar = Int(listacodigoscadastros.Item(listacodigoscadastros.Count - 1))
        Else
            codigoaverificar = retornamenorcodigonalista(listacodigoscadastros, CInt(codigoaverificar))
        End If
        Return codigoaverificar
    End Function

    ''' <summary>
    ''' Scans the sorted list from the end and returns the first code below codigoatual: with
    ''' "0003","0007","0012" and 12 it returns 7, and with 3 nothing is lower, so 3 comes back
    ''' unchanged.
    ''' </summary>
    Private Function retornamenorcodigonalista(listacodigoscadastros As List(Of String), codigoatual As Integer) As String
        Dim menorcodigo As Integer = 0

        For contac As Integer = 0 To listacodigoscadastros.Count - 1
            If (Convert.ToInt64(listacodigoscadastros(contac))) < menorcodigo Then
                menorcodigo = Convert.ToInt64(listacodigoscadastros(contac))
            End If
        Next

        For contac As Integer = listacodigoscadastros.Count - 1 To 0 Step -1
            If Convert.ToInt64(listacodigoscadastros(contac)) < codigoatual Then
                codigoatual = Convert.ToInt64(listacodigoscadastros(contac))
                Return codigoatual
            End If
        Next
        Return codigoatual
    End Function

    ''' <summary>
    ''' Same error handling as VoltarRegistro, but moves forward; a non-numeric code returns the
    ''' last sorted entry as text, without converting it.
    ''' </summary>
    Public Function AvancarRegistro(listacodigoscadastros As List(Of String), codigoaverificar As String) As String
        If Mid(listacodigoscadastros(0), 1, 4) = "ERRO" Then
            If Int(Mid(listacodigoscadastros(0), 5, 2)) = 5 Then
                FrmTelaPrincipal.StatusServidor.Text = "NÃO FOI POSSÍVEL CONECTAR AO SERVIDOR - VERIFIQUE SUA CONEXÃO COM A INTERNET!"
            Else
                FrmTelaPrincipal.StatusServidor.Text = listacodigoscadastros(0)
            End If
            Return ""

        End If
        If listacodigoscadastros(0) = "NAOENCONTRADO" Then
            FrmTelaPrincipal.StatusServidor.Text = "NÃO HÁ REGISTROS! NÃO É POSSÍVEL AVANÇAR!"
            Return ""
        End If
        listacodigoscadastros.Sort(Function(x, y) x.CompareTo(y))
        If Not IsNumeric(codigoaverificar) Then
            codigoaverificar = listacodigoscadastros.Item(listacodigoscadastros.Count - 1)
        Else
            codigoaverificar = retornaproximocodigonalista(listacodigoscadastros, CInt(codigoaverificar))
        End If
        Return codigoaverificar
    End Function

    ''' <summary>
    ''' Scans the sorted list from the start and returns the first code above codigoatual: with
    ''' "0003","0007","0012" and 7 it returns 12, and with 12 it returns 12 because nothing is
    ''' higher.
    ''' </summary>
    Private Function retornaproximocodigonalista(listacodigoscadastros As List(Of String), codigoatual As Integer) As String
        Dim menorcodigo As Integer = 0

        For contac As Integer = 0 To listacodigoscadastros.Count - 1
            If Convert.ToInt64(listacodigoscadastros.Item(contac)) < menorcodigo Then
                menorcodigo = Convert.ToInt64(listacodigoscadastros(contac))
            End If
        Next
        For contac As Integer = 0 To listacodigoscadastros.Count - 1
            If Convert.ToInt64(listacodigoscadastros.Item(contac)) > codigoatual Then
                codigoatual = Convert.ToInt64(listacodigoscadastros(contac))
                Return codigoatual
            End If
        Next
        Return codigoatual
    End Function

    ''' <summary>
    ''' Stores "1" when permite is True and "0" otherwise, using the shared base type and encrypted
    ''' connection; True is returned whenever Gravaracesso returns without throwing.
    ''' </summary>
    Public Function GravarAcesso(opcaoacesso As String, codigousuario As String, permite As Boolean) As Boolean

        Dim classeacessos As New zalratec.Dadosusuarios
        Dim acesso As New zalratec.Dadosusuarios.acessosObj

        acesso.codigo = opcaoacesso
        acesso.codigousuario = codigousuario
        If permite = False Then
            acesso.permite = "0"
        Else
            acesso.permite = "1"
        End If
        classeacessos.Gravaracesso(acesso, tipobasedados, ConexaoClienteCrypt)

        Return True
    End Function

    Public Function excluirAcessos(codigousuario As String) As Boolean
        Dim classeacessos As New zalratec.Dadosusuarios
        Dim acesso As New zalratec.Dadosusuarios.acessosObj

        acesso.codigousuario = codigousuario
        classeacessos.Excluiracessos(acesso, tipobasedados, ConexaoClienteCrypt)

        Return True
    End Function

    ''' <summary>
    ''' Walks the control tree recursively: text boxes and masked boxes become read-only, combo
    ''' boxes are disabled, and any other control with children is searched. A container is recursed
    ''' into by each of the three checks, so its children are visited up to three times, which
    ''' leaves the same end state.
    ''' </summary>
    Public Sub TravarTxts(ByVal controlP As Control)

        Dim CurrentControl As Control

        For Each CurrentControl In controlP.Controls

            If TypeOf CurrentControl Is TextBox Then

                CType(CurrentControl, TextBox).ReadOnly = True
            ElseIf CurrentControl.Controls.Count > 0 Then

                TravarTxts(CurrentControl)

            End If

            If TypeOf CurrentControl Is MaskedTextBox Then

                CType(CurrentControl, MaskedTextBox).ReadOnly = True
            ElseIf CurrentControl.Controls.Count > 0 Then

                TravarTxts(CurrentControl)

            End If

            If TypeOf CurrentControl Is ComboBox Then

                CType(CurrentControl, ComboBox).Enabled = False
            ElseIf CurrentControl.Controls.Count > 0 Then

                TravarTxts(CurrentControl)

            End If

        Next

    End Sub
    ''' <summary>
    ''' Undoes TravarTxts with the same walk, making boxes editable and enabling combo boxes.
    ''' </summary>
    Public Sub DesTravarTxts(ByVal controlP As Control)

        Dim CurrentControl As Control

        For Each CurrentControl In controlP.Controls
            If TypeOf CurrentControl Is TextBox Then
                CType(CurrentControl, TextBox).ReadOnly = False
            ElseIf CurrentControl.Controls.Count > 0 Then
                DesTravarTxts(CurrentControl)
            End If

            If TypeOf CurrentControl Is MaskedTextBox Then
                CType(CurrentControl, MaskedTextBox).ReadOnly = False
            ElseIf CurrentControl.Controls.Count > 0 Then
                DesTravarTxts(CurrentControl)
            End If
            If TypeOf CurrentControl Is ComboBox Then

                CType(CurrentControl, ComboBox).Enabled = True
            ElseIf CurrentControl.Controls.Count > 0 Then

                DesTravarTxts(CurrentControl)

            End If
        Next

    End Sub


    Public Sub preenchecomboano(comboBox As ComboBox)
        ' Items run from 2012 to three years past the current year, and the current year is then
        ' shown as the combo text.
        Dim anoatual As Integer = Format(Date.Now, "yyyy")
        anoatual = anoatual + 3
        With comboBox.Items
            Dim i As Integer
            For i = 2012 To anoatual
                .Add(Convert.ToString(i))
            Next
        End With
        anoatual = Format(Date.Now, "yyyy")
        comboBox.Text = Convert.ToString(anoatual)
    End Sub
    Public Sub preenchecombomes(comboBox As ComboBox)
        With comboBox.Items
            .Add("Janeiro")
            .Add("Fevereiro")
            .Add("Março")
            .Add("Abril")
            .Add("Maio")
            .Add("Junho")
            .Add("Julho")
            .Add("Agosto")
            .Add("Setembro")
            .Add("Outubro")
            .Add("Novembro")
            .Add("Dezembro")
        End With
        ' Month "03" gives index 2, which selects "Março".
        comboBox.SelectedIndex = Convert.ToInt16(Format(Date.Now, "MM")) - 1
    End Sub
    Public Sub preenchecombodia(comboBox As ComboBox)
        Dim diaatual As String
        With comboBox.Items
            Dim i As Integer
            For i = 1 To 31

                diaatual = Format(i, "00")
                .Add(diaatual)
            Next
        End With
        ' The two-digit day text is converted to a number, so "05" selects index 4, item "05".
        comboBox.SelectedIndex = Format(Date.Now, "dd") - 1
    End Sub


    ''' <summary>
    ''' Walks the flat list in steps of 68, where entry 0 of each record is the employee code, and
    ''' copies all 68 entries of every matching record; the result is empty when nothing matches.
    ''' The list length must be a multiple of 68.
    ''' </summary>
    Public Function Retornadadosdofuncionarionalista(codigofuncionario As String, listadadosfuncionariostmp As List(Of String)) As List(Of String)
        Dim listacomdados As New List(Of String)
        For contL As Integer = 0 To listadadosfuncionariostmp.Count - 1 Step 67 + 1
            If listadadosfuncionariostmp(contL) = codigofuncionario Then
                For Count1 As Integer = 0 To 67
                    listacomdados.Add(listadadosfuncionariostmp(contL + Count1))
                Next
            End If
        Next
        Return listacomdados

    End Function

    Public Function CarregaListaFuncionarios(listafuncionarios As ListView, codigoempresa As String, setor As String) As Boolean

        Dim listacompleta As New List(Of String)
        Dim classefuncionarios As New zalratec.Dadosfuncionarios

        listafuncionarios.Items.Clear()
        ' Within each 68-entry record, entry 0 is the code, entry 3 is shown next to it, entry 7
        ' is the sector compared with setor and entry 57 is the company compared with
        ' codigoempresa.
        listacompleta = classefuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)
        If listacompleta.Count = 0 Then
            Dim item As ListViewItem = New ListViewItem()
            item.Text = ""
            item.SubItems.Add("NÃO HÁ FUNCIONÁRIOS ATIVOS CADASTRADOS")
            listafuncionarios.Items.Add(item)
            Return True
        End If
        ' A list of at most three entries is treated as an error reply, and its entry at index 2
        ' is shown as the reason.
        If listacompleta.Count <= 3 Then
            Dim item As ListViewItem = New ListViewItem()
            item.Text = "ERRO"
            item.SubItems.Add("VERIFIQUE SUA CONEXÃO")
            item.SubItems.Add(listacompleta(2))
            listafuncionarios.Items.Add(item)
            Return False
        End If

        Dim codigovisual As String
        Dim empresa As String
        For i As Integer = 0 To listacompleta.Count - 1 Step 67 + 1
            empresa = listacompleta(i + 57)
            ' An empty codigoempresa or setor turns that filter off, so with both empty every
            ' record is listed.
            If codigoempresa = "" Or codigoempresa = empresa Then
                Dim item As ListViewItem = New ListViewItem()
                item.Text = listacompleta(i + 0)
                item.SubItems.Add(listacompleta(i + 3))

                codigovisual = listacompleta(i + 7)
                Dim inclui As Boolean = True
                item.SubItems.Add(listacompleta(i + 7))
                If setor <> "" Then
                    If setor <> codigovisual Then
                        inclui = False
                    End If
                End If
                item.SubItems.Add(empresa)
                If inclui = True Then
                    listafuncionarios.Items.Add(item)
                End If
            End If

        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns False for a non-numeric, non-empty company code; True for user "0000", an empty or
    ''' "0" company, an empty or non-numeric company on the logged user, or an equal number.
    ''' </summary>
    Public Function Verificaseempresapertenceusuario(codigoempresa As String) As Boolean
        If Not IsNumeric(codigoempresa) And codigoempresa <> "" Then
            FrmTelaPrincipal.StatusServidor.Text = "Verifique o Código da empresa no cadastro do usuário!"
            Return False
        End If

        If CodigoUsuarioLogado = "0000" Or codigoempresa = "" Or codigoempresa = "0" Then
            Return True
        End If

        Dim empresalogado As String = EmpresaUsuarioLogado
        If empresalogado = "" Then

        ElseIf IsNumeric(empresalogado) Then
            ' Compared as integers, so "007" and "7" count as the same company.
            If Int(empresalogado) = Int(codigoempresa) Then

            Else
                Return False
            End If
        End If
        Return True
    End Function

End Module
