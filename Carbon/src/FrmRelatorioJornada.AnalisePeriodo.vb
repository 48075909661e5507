' Runs the period analysis of the work-journey report, for one employee or for a batch of
' employees. The dates are built from the day/month/year combos and validated. Employees, monthly
' workload rows, vacations and holidays are each loaded once and shared by every employee
' analysed. Analisarperiodofuncionario fills listahorasmarcadas, sorts it, removes duplicates,
' calls analisahorariosnoturnos, and writes its totals into the form's labels. In batch mode those
' labels are then copied into a summary row and reset by zerartotalizadores before the next
' employee. Printing relies on the form fields novox, paginaAtual and itematual, which are reset
' before the PrintPage handler is attached.
Imports System.Drawing.Printing
Imports Newtonsoft.Json.Linq
Imports Zen.Barcode
Imports System.Drawing.Bitmap
Partial Public Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes True so that the punches are always reloaded from their sources before the analysis.
    ''' </summary>
    Private Sub cmdanalisaperiodo_Click(sender As Object, e As EventArgs) Handles cmdanalisaperiodo.Click
        Analisaperiodo(True)
    End Sub
    ''' <summary>
    ''' When inseremarcacoes is False, the punches already in listahorasmarcadas are analysed as
    ''' they are, with no reload.
    ''' </summary>
    Public Sub Analisaperiodo(inseremarcacoes As Boolean)
        Dim datainicial As String
        ' The month comes from the combo's zero-based index, padded to two digits: index 2 gives
        ' "03", so a date looks like "5/03/2024". IsDate below parses it with the current culture.
        datainicial = combodia6.Text.Trim & "/" & Format(combomes6.SelectedIndex + 1, "0#").Trim & "/" & comboano6.Text.Trim
        Dim datafinal As String
        datafinal = combodia7.Text.Trim & "/" & Format(combomes7.SelectedIndex + 1, "0#").Trim & "/" & comboano7.Text.Trim
        strdiasemferias = ""
        If IsDate(datainicial) = False Then
            MsgBox("Data inicial Inválida!", MsgBoxStyle.Information, nomeaplicativo)
            combodia6.Focus()
            Exit Sub
        End If
        If IsDate(datafinal) = False Then
            MsgBox("Data Final Inválida!", MsgBoxStyle.Information, nomeaplicativo)
            combodia7.Focus()
            Exit Sub
        End If
        tabdetalhes.Visible = True
        lbltotalhorasdevedoras.Visible = False
        lbltipohd.Visible = False
        Dim listabasefuncionarios As New List(Of String)
        ' The whole employee base is loaded once; each employee's row is then looked up in memory
        ' by Retornadadosfuncionarionalista instead of being queried again per employee.
        listabasefuncionarios = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)
        Dim listabasecargashorarias As New List(Of String)
        ' Years are taken from the parsed dates. The first call loads the workload rows for the
        ' start year only; for 15/11/2023 to 10/02/2024 the loop below then appends 2024.
        Dim anoinicial As String = CStr(Year(CDate(datainicial)))
        Dim anofinal As String = CStr(Year(CDate(datafinal)))
        classebuscacargapormes.RetornadadoscargapormesAnual(anoinicial, listabasecargashorarias, tipobasedados, ConexaoClienteCrypt)

        Dim listaferiascompleta As New List(Of String)
        listaferiascompleta = classebuscaferias.Retornadadosferias("", tipobasedados, ConexaoClienteCrypt)
        Dim listadeferiadosdoperido As New List(Of String)
        listadeferiadosdoperido = classebuscaferiados.Retornadadosferiados("", tipobasedados, ConexaoClienteCrypt)
        ' Load rows for every later year up to the end year are appended to the same list only when
        ' the range crosses a year boundary.
        If Not anoinicial = anofinal Then
            For anoseguinte = CInt(anoinicial) + 1 To CInt(anofinal)
                classebuscacargapormes.RetornadadoscargapormesAnual(CStr(anoseguinte), listabasecargashorarias, tipobasedados, ConexaoClienteCrypt)
            Next
        End If
        ' This check runs after the shared lists are loaded, so a missing employee code discards
        ' that loading work.
        If chkgeratodosfuncionarios.Checked = False Then
            If txtcodfuncionario2.Text.Trim = "" Then
                MsgBox("Selecione um funcionário válido!", MsgBoxStyle.Information, nomeaplicativo)
                txtcodfuncionario2.Focus()
                Exit Sub
            End If
        End If
        Dim codigodaempresaselecionada As String
        codigodaempresaselecionada = String.Empty
        If chkgeratodosfuncionarios.Checked = True Then
            strdiasemferias = ""
            Dim sinalhifen As Integer
            ' The company code is the text after the first hyphen, skipping one more character.
            ' For "Matriz - 3" the hyphen is at 8 and Mid from 10 gives "3".
            sinalhifen = InStr(comboempresas2.Text, "-")
            If sinalhifen > 0 Then
                codigodaempresaselecionada = Mid(comboempresas2.Text, sinalhifen + 2)
            End If
            ' An empty code or "0" means no company filter, both in this title and in the
            ' per-employee test below.
            If codigodaempresaselecionada <> "" And codigodaempresaselecionada <> "0" Then
                lblresunodesc.Text = "Resumo do controle de Jornada para Todos os Funcionários |  De:" & datainicial & " Até: " & datafinal & " Empresa:" & comboempresas2.Text
            Else
                lblresunodesc.Text = "Resumo do controle de Jornada para Todos os Funcionários |  De:" & datainicial & " Até: " & datafinal
            End If
            listaresumofuncionarios.Items.Clear()
            frameresumotodosfuncionarios.Visible = True
            ' Sorting None keeps the summary rows in the order the employees are processed.
            listaresumofuncionarios.Sorting = SortOrder.None

            Dim listadecodigosativosparapesquisategeralfuncionario As New List(Of String)
            If chkescolhesetor.Checked = False Then
                listadecodigosativosparapesquisategeralfuncionario = classebuscafuncionarios.Retornalistadecodigoscadastradosfuncionarios(tipobasedados, ConexaoClienteCrypt, True, "")
            Else
                listadecodigosativosparapesquisategeralfuncionario = classebuscafuncionarios.Retornalistadecodigoscadastradosfuncionarios(tipobasedados, ConexaoClienteCrypt, True, combosetor.Text)
            End If
            ' If the checkable list has any items, only its checked codes are used and they
            ' replace the database list. With items present but none checked, the batch processes
            ' nobody.
            If NovaListafuncionariosAtivos.Items.Count > 0 Then
                listadecodigosativosparapesquisategeralfuncionario.Clear()
                For qq = 0 To NovaListafuncionariosAtivos.Items.Count - 1
                    If NovaListafuncionariosAtivos.Items(qq).Checked Then
                        listadecodigosativosparapesquisategeralfuncionario.Add(NovaListafuncionariosAtivos.Items(qq).Text)
                    End If

                Next
            End If
            tabdetalhes.Visible = True
            DoEvents()
            For qq = 0 To listadecodigosativosparapesquisategeralfuncionario.Count - 1
                Dim codigo As String
                ' Int normalises the stored code numerically, e.g. "007" becomes "7", before the
                ' in-memory lookup.
                codigo = CStr(Int(listadecodigosativosparapesquisategeralfuncionario.Item(qq)))
                Dim listabuscardadosfuncionariorapida As New List(Of String)
                listabuscardadosfuncionariorapida = Relatorios.Retornadadosfuncionarionalista(codigo, listabasefuncionarios)
                ' Positions 57, 58, 59 and 64 of the employee row are read by index, so the row
                ' must have at least 65 entries. A value of 4 at 64 unchecks chkjuntatempos for
                ' this employee's analysis.
                If CInt(listabuscardadosfuncionariorapida(64)) = 4 Then
                    chkjuntatempos.Checked = False
                Else
                    chkjuntatempos.Checked = True
                End If
                Dim codigopreassinaladofuncionario As String
                Dim codigocargahorariofuncionario As String
                Dim codigoempresadofuncionario As String
                codigopreassinaladofuncionario = listabuscardadosfuncionariorapida.Item(59)
                codigoempresadofuncionario = listabuscardadosfuncionariorapida.Item(57)
                codigocargahorariofuncionario = listabuscardadosfuncionariorapida.Item(58)
                If codigoempresadofuncionario = codigodaempresaselecionada Or codigodaempresaselecionada = "0" Or codigodaempresaselecionada = "" Then
                    ' The analysis and the print title read the code from txtcodfuncionario2, so
                    ' it is set before analysing and cleared afterwards.
                    txtcodfuncionario2.Text = codigo
                    listahorasmarcadas.Items.Clear()
                    ' Batch mode passes 4 as escolhaauto and single mode passes 0; both reach
                    ' analisahorariosnoturnos. The function always returns True, so a row is added
                    ' for every employee that passes the filter.
                    If Analisarperiodofuncionario(CDate(datainicial), CDate(datafinal), inseremarcacoes, codigo, 4, codigopreassinaladofuncionario, codigocargahorariofuncionario, listabasecargashorarias, listaferiascompleta, listadeferiadosdoperido) = True Then
                        Dim Moleitem As ListViewItem
                        Moleitem = New ListViewItem
                        ' The row copies the labels the analysis just filled, so the column order
                        ' must match the summary list's headers.
                        Moleitem.Text = txtnomefuncionario2.Text
                        Moleitem.SubItems.Add(codigo)
                        Moleitem.SubItems.Add(lbltotaltrabalhado.Text)
                        Moleitem.SubItems.Add(lblhoraextraconvencional.Text)
                        Moleitem.SubItems.Add(lbltotalhorasdevedoras.Text)
                        Moleitem.SubItems.Add(lblfolgaseferiados.Text)
                        Moleitem.SubItems.Add(lbladicionalnoturno.Text)
                        Moleitem.SubItems.Add(lbldiasemfalta.Text)
                        Moleitem.SubItems.Add(lbltempodiafalta.Text)
                        Moleitem.SubItems.Add(lbltempoextraparcial.Text)

                        listaresumofuncionarios.Items.Add(Moleitem)
                    End If

                    If chkgeraimpressao.Checked = True Then
                        ' Printing happens before zerartotalizadores, while the lists and labels
                        ' still hold this employee's data.
                        gerarrelatoriofuncionariosnoturnos(True)
                    End If
                    ' Resets every total label and both lists so nothing carries over into the
                    ' next employee's row.
                    zerartotalizadores()
                    txtcodfuncionario2.Text = ""
                    IniciaCarbonCarregando(CarbonCarregando1, "Relatório de Jornada..." & Chr(13) & "Aguarde...", 0, 0)
                    CarbonCarregando1.Visible = True
                    DoEvents()
                End If
            Next
        Else
            Dim listabuscardadosfuncionariorapida As New List(Of String)
            ' In single mode an empty result means the code was not found among the loaded
            ' employees, and the analysis stops here.
            listabuscardadosfuncionariorapida = Relatorios.Retornadadosfuncionarionalista(txtcodfuncionario2.Text, listabasefuncionarios)
            If listabuscardadosfuncionariorapida.Count = 0 Then
                FrmTelaPrincipal.StatusServidor.Text = "Dados do Funcionário indisponíveis! Verifique se o mesmo existe e está ATIVO!"
                CarbonCarregando1.Visible = False
                Exit Sub
            End If

            Dim codigopreassinaladofuncionario As String = listabuscardadosfuncionariorapida.Item(59)
            Dim codigoempresadofuncionario As String = listabuscardadosfuncionariorapida.Item(57)
            Dim codigocargahorariofuncionario As String = listabuscardadosfuncionariorapida.Item(58)

            Analisarperiodofuncionario(CDate(datainicial), CDate(datafinal), inseremarcacoes, txtcodfuncionario2.Text, 0, codigopreassinaladofuncionario, codigocargahorariofuncionario, listabasecargashorarias, listaferiascompleta, listadeferiadosdoperido)
            ' Colouring is applied only in single mode, after the final sort of the punches.
            Colorrientradaesaidanasmarcacoes()
        End If
        If chkgeratodosfuncionarios.Checked Then
            frameresumotodosfuncionarios.Visible = True
            framecomandosfuncionarios.Visible = False
        End If
        ' Re-enables the button that Analisarperiodofuncionario disables at its start, and hides
        ' the loading indicator shown during the batch.
        cmdimprimenoturno.Enabled = True
        CarbonCarregando1.Visible = False
        cmdanalisaperiodo.Enabled = True
    End Sub
    ''' <summary>
    ''' Colours alternate by position only: even rows are light yellow and odd rows light green.
    ''' This assumes the sorted punches pair up in order.
    ''' </summary>
    Private Sub Colorrientradaesaidanasmarcacoes()
        For ja = 0 To listahorasmarcadas.Items.Count - 1
            If ja Mod 2 = 0 Then
                listahorasmarcadas.Items(ja).BackColor = Color.LightYellow
            Else
                listahorasmarcadas.Items(ja).BackColor = Color.LightGreen
            End If

        Next
    End Sub
    ''' <summary>
    ''' Returns True on every path; the computed values are only written to labels.
    ''' </summary>
    Private Function Analisarperiodofuncionario(datainicio As Date, datafim As Date, inseremarcacoes As Boolean, codigofuncionario As String, escolhaauto As Integer, codigopreassinalado As String, codigocarga As String, listachcompletacargashorarias As List(Of String), listaferiascompleta As List(Of String), listaferiadosdoperido As List(Of String)) As Boolean
        FrmTelaPrincipal.StatusServidor.Text = "Analisando Funcionário: " & codigofuncionario & " - " & txtnomefuncionario2.Text
        listaresumo.Items.Clear()

        cmdanalisaperiodo.Enabled = False
        DoEvents()
        ' Sorts by column 0 before loading and again after the night-shift adjustment, so later
        ' steps see the punches in chronological column order.
        listahorasmarcadas.ListViewItemSorter = New ListViewItemComparer(0, SortOrder.Ascending)
        listahorasmarcadas.Sort()
        DoEvents()
        If inseremarcacoes = True Then
            listahorasmarcadas.Items.Clear()
            DoEvents()
            If chkoriginal.Checked = True Then
                ' Each enabled source appends to the same list: original punches, inserted
                ' punches, and then preassigned intervals and discarded dates.
                preenchelistahorariosoriginals(listahorasmarcadas, CInt(codigofuncionario), datainicio, datafim)
            End If
            If chkinseridos.Checked = True Then
                preenchelistahorariosinseridos(listahorasmarcadas, CInt(codigofuncionario), datainicio, datafim)
            End If
            If chkintervalos.Checked = True Then
                IncluirPreAssinaladosnaLista(codigofuncionario, True, codigopreassinalado, codigocarga, listachcompletacargashorarias)
            End If
            If chkdesconsiderados.Checked = True Then
                verificadatasehorasdesconsideradas()
            End If
        End If
        tabdetalhes.Visible = True
        tabdetalhes.SelectTab(0)
        ' Duplicates are removed only after all sources are merged, because the same punch can
        ' come from more than one of them.
        verificasepossuiduplicidadeeremovedalista(listahorasmarcadas)
        If chkcalculanoturno.Checked = True Then
            lbltiponoturno.Visible = True
            lbladicionalnoturno.Visible = True
        Else
            lbltiponoturno.Visible = False
            lbladicionalnoturno.Visible = False
        End If

        ' Only the spellings "Noturno" and "noturno" in the employee name trigger this. The first
        ' punch is dropped and the next day's first punch is inserted, so the periods can cross
        ' midnight.
        If InStr(txtnomefuncionario2.Text, "Noturno") > 0 Or InStr(txtnomefuncionario2.Text, "noturno") > 0 Then
            If listahorasmarcadas.Items.Count > 0 Then
                listahorasmarcadas.Items.Remove(listahorasmarcadas.Items(0))
            End If
            insereprimeiramarcacaododiaposterior()
        End If
        lbltempoextraparcial.Text = "00:00"
        framehorasextrasparcial.Visible = False
        listahorasmarcadas.Refresh()
        ' The list is sorted again because the inserted punch was appended out of order.
        listahorasmarcadas.ListViewItemSorter = New ListViewItemComparer(0, SortOrder.Ascending)
        listahorasmarcadas.Sort()
        DoEvents()
        ' If analisahorariosnoturnos returns False, the labels are left as they were, but the
        ' function still returns True.
        If analisahorariosnoturnos(datainicio, datafim, escolhaauto, codigofuncionario, codigocarga, listachcompletacargashorarias, codigopreassinalado, listaferiascompleta, listaferiadosdoperido) Then

            lbltotaltrabalhado.Text = retornasomatotaltrabalhadanalista()
            lblfolgaseferiados.Text = retornasomatotalfolgaseferiadostrabalhados()
            frametotalizadores.Visible = True
            frametotais.Visible = True
            frameatalhos.Visible = True
            tabdetalhes.Visible = True
            tabdetalhes.SelectTab(1)
            ' The owed/extra comparison runs only when tolerance is unchecked; otherwise both
            ' labels keep whatever the analysis left in them.
            If chktolerancia.Checked = False Then

                Dim novotempo1 As String
                Dim novotempo2 As String

                novotempo1 = lbltotaltrabalhado.Text
                novotempo2 = lbltempoasertrabalhado.Text

                ' Colons are stripped to compare the times as numbers: "07:30:00" becomes 73000
                ' and "08:00:00" becomes 80000. This only holds when both strings have two-digit
                ' minute and second fields.
                Dim tempo1 As String = novotempo1.Replace(":", "")
                Dim tempo2 As String = novotempo2.Replace(":", "")
                Dim resultdiferenca As String = "00:00:00"
                If Convert.ToDouble(tempo1) < Convert.ToDouble(tempo2) Then
                    ' The smaller value is passed first. The result is padded to HH:MM:SS: "00:30"
                    ' becomes "00:30:00", and "1:30:00" becomes "01:30:00".
                    resultdiferenca = Relatorios.diferencadehoras(novotempo1, novotempo2)
                    If resultdiferenca.Length <= 5 Then
                        resultdiferenca = resultdiferenca & ":00"
                    End If
                    If resultdiferenca.Length = 7 Then
                        resultdiferenca = "0" & resultdiferenca
                    End If
                    lbltipohd.Visible = True

                    lbltotalhorasdevedoras.Visible = True
                    lbltipohe.Visible = False
                    lblhoraextraconvencional.Visible = False
                    lblhoraextraconvencional.Text = "00:00:00"
                    lbltotalhorasdevedoras.Text = resultdiferenca
                Else
                    ' Equal totals also land here, giving zero extra hours. This branch pads only
                    ' the short form and does not add a leading zero.
                    resultdiferenca = Relatorios.diferencadehoras(novotempo2, novotempo1)
                    If resultdiferenca.Length <= 5 Then
                        resultdiferenca = resultdiferenca & ":00"
                    End If
                    lbltipohd.Visible = False

                    lbltotalhorasdevedoras.Visible = False
                    lbltotalhorasdevedoras.Text = "00:00:00"
                    lbltempoextraparcial.Text = "00:00:00"
                    lbltipohe.Visible = True
                    lblhoraextraconvencional.Visible = True
                    lblhoraextraconvencional.Text = resultdiferenca
                    ' The partial extra is the gap between the extra hours and lblfolgaseferiados,
                    ' shown in green when the extra is at least as large and in red otherwise. For
                    ' example, extra 02:00:00 and folgas 00:30:00 gives 01:30 plus ":00".
                    If (Convert.ToInt64(lblhoraextraconvencional.Text.Replace(":", "")) >= Convert.ToInt64(lblfolgaseferiados.Text.Replace(":", ""))) Then
                        lbltempoextraparcial.Text = Relatorios.diferencadehoras(lblhoraextraconvencional.Text, lblfolgaseferiados.Text) & ":00"
                        lblhorasextrasparcial.ForeColor = Color.Green
                        lbltempoextraparcial.ForeColor = Color.Green

                    Else
                        lblhorasextrasparcial.ForeColor = Color.Red
                        lbltempoextraparcial.ForeColor = Color.Red
                        lbltempoextraparcial.Text = Relatorios.diferencadehoras(lblfolgaseferiados.Text, lblhoraextraconvencional.Text) & ":00"
                    End If
                End If
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' The printer comes from ComboImpressoras. The page counters must be reset before each run
    ''' because the PrintPage handler relatoriofuncinariosnoturnos advances them.
    ''' </summary>
    Public Sub gerarrelatoriofuncionariosnoturnos(imprime As Boolean)
        Dim impr As New PrintDocument
        Dim printro As New System.Drawing.Printing.PrinterSettings
        printro.PrinterName = ComboImpressoras.Text
        impr.PrinterSettings = printro
        impr.DocumentName = "Relatório Detalhado de Jornada de Trabalho (" & txtcodfuncionario2.Text & ")"
        novox = 1
        paginaAtual = 1
        itematual = 0
        AddHandler impr.PrintPage, AddressOf relatoriofuncinariosnoturnos
        CarbonCarregando1.Visible = False

        Dim PrintConfigure As New System.Windows.Forms.PrintDialog
        If imprime = True Then
            ' dt(0) is copied into dt(2) before a direct print. paginaAtual is set to 0 here,
            ' while preview keeps the value 1 set above.
            dt(2) = dt(0)
            With PrintConfigure
                paginaAtual = 0
                .Document = impr
                .AllowSelection = True
                .AllowSomePages = True
                ' The PrintDialog is configured but never shown, so Print sends the document
                ' straight to the chosen printer.
                impr.Print()
            End With
        Else
            With frmfolhaderelatorio.PrintPreviewControl1
                .Document = impr
                .Text = "Análise de Marcações de Ponto por Período"
                .Show()
            End With
            ' Raising the zoom by one after Show enlarges the preview.
            frmfolhaderelatorio.PrintPreviewControl1.Zoom = frmfolhaderelatorio.PrintPreviewControl1.Zoom + 1
        End If

    End Sub
    ''' <summary>
    ''' Every total label is set to "00:00:00". Both lists are cleared so the batch loop starts each
    ''' employee from empty totals.
    ''' </summary>
    Private Sub zerartotalizadores()
        lbltotaltrabalhado.Text = "00:00:00"
        lblhoraextraconvencional.Text = "00:00:00"
        lbltotalhorasdevedoras.Text = "00:00:00"
        lblfolgaseferiados.Text = "00:00:00"
        lbladicionalnoturno.Text = "00:00:00"
        lbldiasemfalta.Text = "00:00:00"
        lbltempodiafalta.Text = "00:00:00"
        lbltempoextraparcial.Text = "00:00:00"
        listahorasmarcadas.Items.Clear()
        listaresumo.Items.Clear()
        DoEvents()
    End Sub
End Class
