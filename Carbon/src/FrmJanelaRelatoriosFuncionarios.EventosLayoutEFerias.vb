' Event handlers for a staff report window, covering three areas. The first is a company-filtered
' general employee list, with the company photo. The second is a vacation/leave analysis that
' fills listaferias from a flat list of strings. The third is the print actions and the option
' buttons that switch their frames on and off. Company codes are always taken from the combo text
' that starts two characters after the first hyphen. The flag carregandocondicoes silences the
' company combo while the form is loading its conditions. cancelaemissaorelatorio is set when the
' loading control reports a cancel.
Imports System.Data.OleDb
Imports zalratec
Imports System.Security.Cryptography
Imports System.IO
Imports System.Threading

Partial Public Class FrmJanelaRelatoriosFuncionarios
    Inherits System.Windows.Forms.Form


#Region "EventosLayout"


    ''' <summary>
    ''' Nothing runs while carregandocondicoes is True. The code comes after the hyphen and its
    ''' following space: for "ACME - 7" InStr returns 6, and Mid from 8 gives "7".
    ''' </summary>
    Private Sub ComboEmpresas2_TextChanged(sender As Object, e As EventArgs) Handles ComboEmpresas2.TextChanged
        If carregandocondicoes = False Then
            Dim codigoempresa As String = ""
            Dim posixhifen As Integer = InStr(ComboEmpresas2.Text, "-")
            If posixhifen > 0 Then codigoempresa = Mid(ComboEmpresas2.Text, posixhifen + 2)
            ' With no hyphen the code stays empty, the list is cleared and the photo removed. The
            ' list is then empty, so the reload below runs with an empty code.
            If codigoempresa = "" Then
                ListaFuncionariosgeral.Items.Clear()
                Picfotoempresa.Image = Nothing
            Else
                PreencheFotoJanela(codigoempresa, Picfotoempresa, 31, True)
            End If
            ' Rows already on screen are filtered in place instead of reloaded. A reload for the
            ' chosen company happens only when that filter leaves nothing.
            If ListaFuncionariosgeral.Items.Count > 0 Then
                'Vamos filtrar a lista
                FiltrarListaPorempresa(ListaFuncionariosgeral, codigoempresa)
                If ListaFuncionariosgeral.Items.Count = 0 Then
                    AtualizarINformacoesrelatoriogeral(codigoempresa)
                End If
            Else
                'Vamos aplicar filtro na lista
                AtualizarINformacoesrelatoriogeral(codigoempresa)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks from the last index down, so removing a row never shifts the rows still to be checked.
    ''' Column 12 must hold the company code, and the match is an exact string comparison. The
    ''' status text is set even when nothing was removed.
    ''' </summary>
    Private Sub FiltrarListaPorempresa(listaFiltrar As ListView, codigoempresa As String)
        For i = listaFiltrar.Items.Count - 1 To 0 Step -1
            If listaFiltrar.Items(i).SubItems.Item(12).Text <> codigoempresa Then
                listaFiltrar.Items(i).Remove()
            End If
        Next
        FrmTelaPrincipal.StatusServidor.Text = "Lista Filtrada com Sucesso!"
    End Sub


    ''' <summary>
    ''' Subitem 3 holds the employee code used to load the photo. CmdAjustaPonto becomes usable once
    ''' a row has been clicked.
    ''' </summary>
    Private Sub ListaFuncionariosgeral_Click(sender As Object, e As EventArgs) Handles ListaFuncionariosgeral.Click
        If ListaFuncionariosgeral.SelectedItems.Count <> 0 Then
            PreencheFotoJanela(ListaFuncionariosgeral.SelectedItems.Item(0).SubItems(3).Text, Picfotoempresa, 2, True)
            CmdAjustaPonto.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Hands the employee code (column 3) and the date text (column 1) of the selected row to the
    ''' point tools window in mode 1. Without a selection, the error provider marks the list.
    ''' </summary>
    Private Sub CmdAjustaPonto_Click(sender As Object, e As EventArgs) Handles CmdAjustaPonto.Click
        epErro.Clear()
        If ListaFuncionariosgeral.SelectedItems.Count = 0 Then
            FrmTelaPrincipal.StatusServidor.Text = "Selecione um registro na listagem!"
            epErro.SetError(ListaFuncionariosgeral, "Selecione um registro na listagem!")
        Else
            'Pegar o codigo do funcionario e a data do ponto selecionado e abrir a janela de alteracao 
            Dim codfunc As String = ListaFuncionariosgeral.SelectedItems.Item(0).SubItems(3).Text
            Dim data_ajuste = ListaFuncionariosgeral.SelectedItems.Item(0).SubItems(1).Text
            FrmTelaPrincipal.JanelaFerramentasdoPonto(codfunc, 1, data_ajuste)
        End If
    End Sub


    Private Sub listafuncionarios_Click(sender As Object, e As EventArgs) Handles listafuncionarios.Click
        If listafuncionarios.SelectedItems.Count <> 0 Then
            PreencheFotoJanela(listafuncionarios.SelectedItems.Item(0).Text, picfoto, 2, True)
        End If
    End Sub

    Private Sub listafuncionarios_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles listafuncionarios.MouseDoubleClick
    End Sub

    Private Sub listafuncionarios_MouseClick(sender As Object, e As MouseEventArgs) Handles listafuncionarios.MouseClick
    End Sub


    ''' <summary>
    ''' The loading control signals a cancel by setting its own Text to "CANCELA". This handler
    ''' turns that into the form-level flag and hides the control.
    ''' </summary>
    Private Sub CarbonCarregando1_TextChanged(sender As Object, e As EventArgs) Handles CarbonCarregando1.TextChanged
        If CarbonCarregando1.Text = "CANCELA" Then
            cancelaemissaorelatorio = True
            CarbonCarregando1.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every header click flips the order, whichever column was clicked. A new comparer is then
    ''' built with the clicked column and the new order.
    ''' </summary>
    Private Sub listaferias_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles listaferias.ColumnClick
        ' Muda o modo que será feita a ordenação.
        If (listaferias.Sorting = System.Windows.Forms.SortOrder.Ascending) Then
            listaferias.Sorting = System.Windows.Forms.SortOrder.Descending
        Else
            listaferias.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ' Chama a classe de comparação para coluna clicada.
        listaferias.ListViewItemSorter = New ListViewItemComparer(e.Column, listaferias.Sorting)
    End Sub


    ''' <summary>
    ''' Permission 41 is checked first. A combo text containing "TODAS" anywhere sends an empty
    ''' code, meaning no company filter. Text without a hyphen falls back to code "1".
    ''' </summary>
    Private Sub cmdabreferias_Click(sender As Object, e As EventArgs) Handles cmdabreferias.Click
        'Inicia a listagem das férias existentes para ninguém ingressar na licença do funcionario acapara o controle das datas!!
        If verificaseusuariotempermissao(41) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ACESSO NEGADO!")
            CarbonCarregando1.Visible = False
            Exit Sub
        End If

        'verifica se foi escolhida uma empresa, caso sim, tem que buscar a lista de funcionarios desta empresa apenas, caso nao tem que buscar todos os funcionarios
        If InStr(Comboempresas3.Text, "TODAS") > 0 Then
            Analisaferias("")
        Else
            Dim codigoempresa As String = ""
            Dim posixhifen As Integer = InStr(Comboempresas3.Text, "-")
            If posixhifen > 0 Then
                codigoempresa = Mid(Comboempresas3.Text, posixhifen + 2)
            Else
                codigoempresa = "1"
            End If
            Analisaferias(codigoempresa)
        End If

    End Sub

    Private Sub Analisaferias(codigoempresa As String)
        ' Dates are built as day/month/year, with the month taken from the combo index plus one at
        ' two digits (index 2 gives "03"). IsDate then reads the string using the current culture.
        Dim datainicio As String = Combodia4.Text & "/" & Format(combomes4.SelectedIndex + 1, "0#") & "/" & comboano4.Text.Trim
        Dim datafim As String = Combodia5.Text & "/" & Format(combomes5.SelectedIndex + 1, "0#") & "/" & comboano5.Text.Trim
        If IsDate(datainicio) = False Then
            epErro.SetError(comboano4, "Data de Início Inválida!")
            Combodia4.Focus()
            Exit Sub
        End If
        If IsDate(datafim) = False Then
            epErro.SetError(comboano5, "Data Final Inválida!")
            Combodia5.Focus()
            Exit Sub
        End If
        Dim datainicioperiodo As Date = CDate(datainicio)
        Dim datafimperiodo As Date = CDate(datafim)

        Dim contador As Integer
        Dim Extearraylista As New List(Of String)
        Dim lista As ListViewItem

        listaferias.Items.Clear()
        ' Retornadadosferias returns every record flattened into one list, seven strings per
        ' record. Offset 1 is the employee code, 2 the start, 3 the end, 5 the type code, and 0, 4
        ' and 6 are copied into the row as they are.
        Extearraylista = classebuscaFerias.Retornadadosferias("", tipobasedados, ConexaoClienteCrypt)
        Dim listafuncionariosanalise As New List(Of String)
        listafuncionariosanalise = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, False)
        ' The loop reads up to contador + 6. It therefore relies on the list length being a
        ' multiple of seven, with records starting at 0, 7, 14 and so on.
        For contador = 0 To Extearraylista.Count - 1
            Dim data0 As String = Extearraylista.Item(contador + 2)
            Dim data1 As String = Extearraylista.Item(contador + 3)
            Dim codfunc As String = Extearraylista.Item(contador + 1)
            Dim empresa As String = RetornaCodigoEmpresaFuncionarioNalistafuncionarios(codfunc, listafuncionariosanalise)
            Dim Existeviagemnoperiodo As Boolean = False

            ' With Chkdesconsidera checked, a record counts when its start date falls inside the
            ' period and its end is ignored. Unchecked, the whole interval must lie inside the
            ' period. For a March period, a leave from the 25th of March to the 5th of April
            ' passes the first test but fails the second. Records with an unparsable date are
            ' never listed.
            If Chkdesconsidera.Checked = True Then
                If IsDate(data0) And IsDate(data1) Then
                    If (datainicioperiodo.Date <= CDate(data0).Date) And (datafimperiodo.Date >= CDate(data0).Date) Then
                        Existeviagemnoperiodo = True
                    End If
                End If
            Else
                If IsDate(data0) And IsDate(data1) Then
                    If (datainicioperiodo.Date <= CDate(data0).Date) And (CDate(data1).Date <= datafimperiodo.Date) Then
                        Existeviagemnoperiodo = True
                    End If
                End If
            End If
            ' The company filter runs after the date test and can only remove a match, never add
            ' one.
            If codigoempresa <> "" Then
                If empresa <> codigoempresa Then Existeviagemnoperiodo = False
            End If
            If Existeviagemnoperiodo = True Then
                lista = New ListViewItem
                ' Column 0 holds the start date as yyyyMMdd, so the text comparer sorts that
                ' column chronologically. The subitems follow in this order: field 0, code, name,
                ' start, end, type label, field 4, field 6, company. listaferias_DoubleClick
                ' relies on the code being at index 2.
                Dim datachave As String = Format(CDate(data0), "yyyyMMdd")
                lista.Text = datachave
                lista.SubItems.Add(Extearraylista.Item(contador))
                lista.SubItems.Add(codfunc)
                lista.SubItems.Add(RetornaNomeFuncionarioNalistafuncionarios(codfunc, listafuncionariosanalise))
                lista.SubItems.Add(data0)
                lista.SubItems.Add(data1)
                ' A type code other than "0", "1" or "2" adds no label. Every later column of that
                ' row then shifts one place to the left.
                Select Case Extearraylista.Item(contador + 5)
                    Case "0"
                        lista.SubItems.Add("Férias")
                    Case "1"
                        lista.SubItems.Add("Licença")
                    Case "2"
                        lista.SubItems.Add("Outros")
                End Select
                lista.SubItems.Add(Extearraylista.Item(contador + 4))
                lista.SubItems.Add(Extearraylista.Item(contador + 6))
                lista.SubItems.Add(empresa)
                listaferias.Items.Add(lista)
            End If
            ' Added to the Next step of 1, this moves contador forward by seven, to the first
            ' string of the next record.
            contador = contador + 6
        Next contador
        listaferias.Focus()
    End Sub

    Private Sub listaferias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listaferias.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Prints whatever listaferias currently holds, so the rows come from the last analysis run.
    ''' The dates entered now only label the report.
    ''' </summary>
    Private Sub cmdimprimerelatorioferias_Click(sender As Object, e As EventArgs) Handles cmdimprimerelatorioferias.Click
        'imprime relatorio
        Dim datainicio As String = Combodia4.Text & "/" & Format(combomes4.SelectedIndex + 1, "0#") & "/" & comboano4.Text.Trim
        Dim datafim As String = Combodia5.Text & "/" & Format(combomes5.SelectedIndex + 1, "0#") & "/" & comboano5.Text.Trim
        If IsDate(datainicio) = False Then
            epErro.SetError(comboano4, "Data de Início Inválida!")
            Combodia4.Focus()
            Exit Sub
        End If
        If IsDate(datafim) = False Then
            epErro.SetError(comboano5, "Data Final Inválida!")
            Combodia5.Focus()
            Exit Sub
        End If
        Dim datainicioperiodo As Date = CDate(datainicio)
        Dim datafimperiodo As Date = CDate(datafim)

        Dim codigoempresa As String = ""
        Dim posixhifen As Integer = InStr(Comboempresas3.Text, "-")
        If posixhifen > 0 Then
            ' Here a combo text without a hyphen leaves the code empty, whereas cmdabreferias uses
            ' "1" in that case.
            codigoempresa = Mid(Comboempresas3.Text, posixhifen + 2)
        End If
        GerarRelatoriodeListaPadrao(codigoempresa, datainicioperiodo, datafimperiodo, "Relatório de Férias/Licenças por Período", listaferias, True, "", True)
    End Sub

    ''' <summary>
    ''' Column 2 of a leave row is the employee code, which opens the workload control window in
    ''' mode 3.
    ''' </summary>
    Private Sub listaferias_DoubleClick(sender As Object, e As EventArgs) Handles listaferias.DoubleClick
        If listaferias.SelectedItems.Count <> 0 Then
            Dim codfunc As String = listaferias.SelectedItems.Item(0).SubItems(2).Text
            FrmTelaPrincipal.JanelaControleCargaHoraria(codfunc, 3, "")
        End If
    End Sub

    Private Sub cmdvoltarelatorioferias_Click(sender As Object, e As EventArgs) Handles cmdvoltarelatorioferias.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' "CANCELA" closes the search box and restores the hidden frames, and Enter is bound to
    ''' cmdvisuallizatela again. Any other text is compared exactly with each item's text (the
    ''' employee code). The loop does not stop at a match, so every equal item is checked, selected
    ''' and scrolled into view.
    ''' </summary>
    Private Sub CarbonFind1_TextChanged(sender As Object, e As EventArgs) Handles CarbonFind1.TextChanged
        'pesquisar o texto na listagem e colocar o check exatamente neste item da linha, caso nao encontrado desmarca todos
        If CarbonFind1.Text = "CANCELA" Then
            CarbonFind1.Text = ""
            CarbonFind1.Visible = False
            framecomandos.Visible = True
            frameperiodo.Visible = True
            frameopcoes01.Visible = True
            FrameFuncionariosAtivos.Visible = True
            Me.AcceptButton = cmdvisuallizatela
        Else
            Dim texto As String = CarbonFind1.Text
            For i = 0 To listafuncionarios.Items.Count - 1
                If listafuncionarios.Items(i).Text = texto Then
                    listafuncionarios.Items(i).Checked = True
                    listafuncionarios.Items(i).Selected = True
                    listafuncionarios.Items(i).EnsureVisible()
                    CarbonFind1.Text = ""
                    CarbonFind1.Visible = False
                    FrameFuncionariosAtivos.Visible = True
                    framecomandos.Visible = True
                    frameperiodo.Visible = True
                    frameopcoes01.Visible = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unchecking also clears the two dependent boxes, so none stays checked while it is disabled.
    ''' </summary>
    Private Sub ChkcontroleHEeDevedora_CheckedChanged(sender As Object, e As EventArgs) Handles ChkcontroleHEeDevedora.CheckedChanged
        If ChkcontroleHEeDevedora.Checked = True Then
            chkdiferenciahe.Enabled = True
            ChkfolgasXferiados.Enabled = True
        Else
            chkdiferenciahe.Enabled = False
            chkdiferenciahe.Checked = False
            ChkfolgasXferiados.Enabled = False
            ChkfolgasXferiados.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Column 0 of listafuncionarios is the employee code passed to the registration window.
    ''' </summary>
    Private Sub Cmdabrecadastro_Click(sender As Object, e As EventArgs) Handles Cmdabrecadastro.Click
        If listafuncionarios.SelectedItems.Count <> 0 Then
            Dim codfunc As String = listafuncionarios.SelectedItems.Item(0).SubItems.Item(0).Text
            FrmTelaPrincipal.JanelaCarregadadosFuncionario(codfunc)
        End If
    End Sub


    ''' <summary>
    ''' Starts PrintHtml.exe from the application folder with only the first URL as its argument. It
    ''' polls every 10 ms while pumping window messages, so the form keeps repainting while it
    ''' waits. It returns True only for exit code 0. Any exception, including an empty list at
    ''' urls(0), yields False.
    ''' </summary>
    Public Function PrintHtmlPages(printer As String, urls As List(Of String)) As Boolean
        Try

            Dim startInfo As New ProcessStartInfo() With {
            .Arguments = " " & urls(0),
                        .FileName = Path.Combine(App_Path, "PrintHtml.exe")
            }

            Using exeProcess = Process.Start(startInfo)
                While Not exeProcess.HasExited
                    Application.DoEvents()
                    Thread.Sleep(10)
                End While
                Return (exeProcess.ExitCode = 0)
            End Using
        Catch
            Return False
        End Try

    End Function



    Private Sub CmdEnviaImpressao_Click(sender As Object, e As EventArgs) Handles CmdEnviaImpressao.Click
        ' An empty general list is filled by the first loading step before the report is generated
        ' from it.
        If ListaFuncionariosgeral.Items.Count = 0 Then
            AtualizarINformacoesrelatoriogeralpasso1()
        End If

        ' Option "206" chooses between the two flag combinations given to
        ' GerandoRelatorioConvencional. When it is set, the HTML export path is taken.
        If Configuracoes.Retorna_opcao_padrao("206", App_Path) = False Then
            GerandoRelatorioConvencional(False, True, False, False)
        Else
            'chama para exportar html
            GerandoRelatorioConvencional(False, False, False, True)
        End If

    End Sub

    Private Sub lbltempotolerancia_Click(sender As Object, e As EventArgs) Handles lbltempotolerancia.Click

    End Sub

    Private Sub Chkbancodehoras_CheckedChanged(sender As Object, e As EventArgs) Handles Chkbancodehoras.CheckedChanged
        ' The summary mode is offered only while the hours bank box is checked.
        If Chkbancodehoras.Checked = True Then
            Chkmodoresumidobanco.Enabled = True
        Else
            Chkmodoresumidobanco.Enabled = False
        End If
    End Sub

    Private Sub listafuncionarios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listafuncionarios.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking, since the Checked state is not tested.
    ''' </summary>
    Private Sub Optopcaorelatoriodados0_CheckedChanged(sender As Object, e As EventArgs) Handles Optopcaorelatoriodados0.CheckedChanged
        Desativaframesopcoes()

    End Sub

    ''' <summary>
    ''' Frames enabled by options 1 to 3 are turned off again only through this method, which is
    ''' called from options 0 and 4.
    ''' </summary>
    Private Sub Desativaframesopcoes()
        Frameindivisual.Enabled = False
        Frameempresa.Enabled = False
        Frameescolhesetor.Enabled = False

    End Sub

    Private Sub Optopcaorelatoriodados1_CheckedChanged(sender As Object, e As EventArgs) Handles Optopcaorelatoriodados1.CheckedChanged
        If Optopcaorelatoriodados1.Checked = True Then
            Frameempresa.Enabled = True
            ' The company combo is loaded only the first time it is found empty.
            If comboempresas5.Items.Count = 0 Then
                CarregaComboEmpresas(comboempresas5)
            End If
        End If
    End Sub


    Private Sub Optopcaorelatoriodados2_CheckedChanged(sender As Object, e As EventArgs) Handles Optopcaorelatoriodados2.CheckedChanged
        If Optopcaorelatoriodados2.Checked = True Then
            Frameindivisual.Enabled = True
        End If
    End Sub

    Private Sub Optopcaorelatoriodados3_CheckedChanged(sender As Object, e As EventArgs) Handles Optopcaorelatoriodados3.CheckedChanged
        If Optopcaorelatoriodados3.Checked = True Then
            ' Setors are loaded once, through sub-register type 5, and the frame is also made
            ' visible, not only enabled.
            If Combosetor.Items.Count = 0 Then
                'carrega a combo com a lista de setores
                Preenchecombosubcadastros(5, Combosetor, False, False)
            End If
            Frameescolhesetor.Enabled = True
            Frameescolhesetor.Visible = True
        End If
    End Sub

    Private Sub Optopcaorelatoriodados4_CheckedChanged(sender As Object, e As EventArgs) Handles Optopcaorelatoriodados4.CheckedChanged
        ' Option 4, like option 0, needs none of the three selection frames.
        Desativaframesopcoes()
    End Sub

#End Region


End Class
