' Builds a per-pair summary of a worker's time punches for the journey report and computes period
' totals from it. analisahorariosnoturnos first makes the punch count even, either by asking the
' user or by using an automatic choice. It then sorts the punches, records absence days, and walks
' the punches two at a time as entry/exit pairs, adding one row per pair to listaresumo. Finally
' it fills the expected-time label through retornatempoasertrabalhadoperiodo, which reads
' lbldiasemfalta set earlier in the same call. The two summing functions read columns 3 and 5 of
' listaresumo, so they depend on rows filled by analisahorariosnoturnos.
Imports zalratec
Imports Newtonsoft.Json
Imports MySqlConnector
Imports System.Drawing

Partial Public Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the odd punch count cannot be resolved (cancelled prompt, out-of-range
    ''' choice or failed insertion), before any row is added to listaresumo; otherwise returns True
    ''' after rows and labels are filled.
    ''' </summary>
    Private Function analisahorariosnoturnos(datainicio As Date, datafim As Date, escolhaauto As Integer, codigofuncionario As String, cargahoraria As String, listachcompletacargashorarias As List(Of String), codigopreassinalado As String, listaferiascompleta As List(Of String), listaferiadosdoperido As List(Of String)) As Boolean
        ' An odd count leaves one entry or exit without a partner, and the pair loop below reads
        ' Items(r + 1), so the count must be made even first.
        If listahorasmarcadas.Items.Count Mod 2 <> 0 Then
            Dim escolha As String = 0
            If escolhaauto = 0 Then
                MsgBox("O Total de Marcações não corresponde a uma jornada completa de Entrada X Saída!", MsgBoxStyle.Information, nomeaplicativo)
                escolha = InputBox("Digite a ação que deve ser realizada" & vbCr & "1 - Adicionar Entrada efetuada no dia Anterior" & vbCr & "2 - Inserir Saída no Dia Posterior" & vbCr & "3 - Ocultar Primeira Marcação" & vbCr & "4 - Ocultar Última Marcação", "Relatório Detalhado", "4")
                ' A cancelled InputBox returns an empty string, which fails IsNumeric; the
                ' Short.TryParse check keeps Convert.ToInt16 below from overflowing on input such
                ' as "99999".
                If Not IsNumeric(escolha) OrElse Not Short.TryParse(escolha, Nothing) Then
                    MsgBox("Operação Cancelada!", MsgBoxStyle.Information, nomeaplicativo)
                    Return False
                End If
            Else
                ' A nonzero automatic choice is used as given; any value outside 1 to 4 falls to
                ' Case Else and returns False without a message.
                escolha = escolhaauto
                FrmTelaPrincipal.StatusServidor.Text = "Última Marcação Oculta de Forma Automática (" & codigofuncionario & ")"
            End If
            lbltipohd.Visible = True
            lbltotalhorasdevedoras.Visible = True
            lbltipohe.Visible = True
            lblhoraextraconvencional.Visible = True
            Select Case Convert.ToInt16(escolha)
                Case 1
                    If Not insereultimamarcacaododiaanterior(False, listachcompletacargashorarias, codigopreassinalado, cargahoraria) Then
                        CarbonCarregando1.Visible = False
                        Return False
                    End If
                Case 2
                    If Not insereprimeiramarcacaododiaposterior() Then
                        CarbonCarregando1.Visible = False
                        Return False
                    End If
                Case 3
                    listahorasmarcadas.Items.Remove(listahorasmarcadas.Items(0))
                Case 4
                    listahorasmarcadas.Items.Remove(listahorasmarcadas.Items(listahorasmarcadas.Items.Count - 1))
                Case Else
                    If escolhaauto = 0 Then MsgBox("Operação Cancelada!", MsgBoxStyle.Information, nomeaplicativo)
                    CarbonCarregando1.Visible = False
                    Return False
            End Select
        End If
        listahorasmarcadas.Refresh()
        ' Sorting by column 0 comes after the fix so that an inserted previous-day or next-day
        ' punch takes its place in order before pairing.
        listahorasmarcadas.ListViewItemSorter = New ListViewItemComparer(0, SortOrder.Ascending)
        listahorasmarcadas.Sort()
        FuncoesGerais.DoEvents()

        Dim controlefaltas As ListBox = New ListBox, contadordiasuteisnopisit As Integer
        datasfalta = ""
        controlefaltas = retornadiasemfaltanoperiodo(datainicio, datafim, codigofuncionario, cargahoraria, listachcompletacargashorarias, listaferiascompleta, listaferiadosdoperido)
        lbldiasemfalta.Text = Format(controlefaltas.Items.Count, "0#")
        contadordiasuteisnopisit = 0
        totalmodfaltas = 15
        ' Absence dates are joined by their first 10 characters, with a line break at x = 9, 18,
        ' 27 and so on. The first line therefore holds 10 dates and later lines hold 9, while
        ' totalmodfaltas grows by 15 from its start of 15 at each break.
        For x = 0 To controlefaltas.Items.Count - 1
            controlefaltas.SelectedIndex = x
            datasfalta &= Mid(controlefaltas.Text, 1, 10) & " "
            contadordiasuteisnopisit += 1
            If x > 0 And x Mod 9 = 0 Then
                totalmodfaltas += 15
                datasfalta &= vbCrLf
            End If
        Next

        Dim tempomarcadomin As Long = 0
        Dim diamarcado As String = ""
        Dim diaanterior As String = ""
        Dim ordemmarca As Integer = 1
        For r = 0 To listahorasmarcadas.Items.Count - 1 Step +2
            Dim litementrada As New ListViewItem
            Dim litemsaida As New ListViewItem
            litementrada = listahorasmarcadas.Items(r)
            litemsaida = listahorasmarcadas.Items(r + 1)
            Dim diaentrada As String = litementrada.SubItems(2).Text
            Dim horaentrada As String = litementrada.SubItems(3).Text
            Dim diasaida As String = litemsaida.SubItems(2).Text
            Dim horasaida As String = litemsaida.SubItems(3).Text
            diamarcado = diaentrada
            ' ordemmarca is 1 for the first pair on a day and 2 for the second. Clearing
            ' diaanterior after a second pair makes a third pair on the same day count as 1 again,
            ' so three pairs on one date give 1, 2, 1.
            If diaanterior <> diamarcado Then
                ordemmarca = 1
                diaanterior = diamarcado
            Else
                ordemmarca = 2
                diamarcado = ""
                diaanterior = ""
            End If

            ' Day and time come from subitems 2 and 3 and are joined into one DateTime, so an exit
            ' dated the next day gives a positive span across midnight.
            Dim DataInicialdomes As DateTime = CDate(CDate(diaentrada) & " " & CDate(horaentrada))
            Dim DataFinaldomes As DateTime = CDate(CDate(diasaida) & " " & CDate(horasaida))
            Dim horasnoturnoadicional As String = retornatempoadicionanoturno(DataInicialdomes, DataFinaldomes)
            Dim subtracao As DateTime = DataInicialdomes
            Dim subtracaodata As DateTime = DataFinaldomes
            Dim diferenca As TimeSpan = New TimeSpan()
            diferenca = subtracaodata.Subtract(subtracao)
            tempomarcadomin = CLng(diferenca.TotalMinutes)

            Dim chdodia As String = Relatorios.Retornachdodianalista(DataInicialdomes, cargahoraria, listachcompletacargashorarias)

            ' Only spans strictly between 0 and 2820 minutes (47 hours) are accepted. For example,
            ' entry 22:00 and exit 06:00 on the next day give 480 minutes. Zero, negative or
            ' longer spans are recorded as 00:00 and coloured red.
            If tempomarcadomin < (47 * 60) + 0 And tempomarcadomin > 0 Then

                ' Row columns are: text, subitem 1, entry day, worked time, analysis result,
                ' schedule code, night addition; the summing functions below rely on indexes 3 and
                ' 5.
                Dim itenresumo As New ListViewItem
                itenresumo.Text = litementrada.Text
                itenresumo.SubItems.Add(litementrada.SubItems(1).Text)
                itenresumo.SubItems.Add(diaentrada)
                Dim horastrabalhadasdia = FuncoesGerais.minutosemhoras(CInt(tempomarcadomin))
                itenresumo.SubItems.Add(horastrabalhadasdia)
                itenresumo.SubItems.Add(analisatempotrabalhado(diaentrada, chdodia, horastrabalhadasdia, ordemmarca))
                itenresumo.SubItems.Add(chdodia)
                ' tudook is read right after analisatempotrabalhado runs for this row, so the
                ' colour follows whatever state that call left.
                If tudook Then
                    itenresumo.BackColor = Color.Green
                Else
                    itenresumo.BackColor = Color.Red
                End If
                itenresumo.SubItems.Add(horasnoturnoadicional)
                listaresumo.Items.Add(itenresumo)
            Else
                Dim itenresumo As New ListViewItem
                itenresumo.Text = litementrada.Text
                itenresumo.SubItems.Add(litementrada.SubItems(1).Text)
                itenresumo.SubItems.Add(diaentrada)
                Dim horastrabalhadasdia = "00:00"
                itenresumo.SubItems.Add(horastrabalhadasdia)
                itenresumo.SubItems.Add(analisatempotrabalhado(diaentrada, chdodia, horastrabalhadasdia, ordemmarca))
                itenresumo.SubItems.Add(chdodia)
                itenresumo.BackColor = Color.Red
                itenresumo.SubItems.Add(horasnoturnoadicional)
                listaresumo.Items.Add(itenresumo)
            End If

        Next

        ' Has to run after lbldiasemfalta is set above, because that label decides whether absence
        ' time is deducted.
        lbltempoasertrabalhado.Text = retornatempoasertrabalhadoperiodo(datainicio, datafim, codigofuncionario, cargahoraria, listachcompletacargashorarias, listaferiascompleta, listaferiadosdoperido)
        ' The night total is summed from listaresumo only when the checkbox is on; otherwise
        ' lbladicionalnoturno keeps its previous text.
        If chkcalculanoturno.Checked Then
            lbladicionalnoturno.Text = retornatempototalnoturnonalista(listaresumo)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Walks each day from datainicial through datafinal inclusive. The loop stops only when the
    ''' date equals datafinal plus one day, so datainicial must not be later than datafinal and both
    ''' need the same time of day.
    ''' </summary>
    Private Function retornatempoasertrabalhadoperiodo(datainicial As Date, datafinal As Date, codigofuncionario As String, cargahoraria As String, listachcompletacargashorarias As List(Of String), listaferiascompleta As List(Of String), listaferiadosdoperido As List(Of String)) As String
        Dim tempoasertrabalhadomes As String = "00:00:00"
        Dim consideraferiados As Boolean = chkconsideraferiado.Checked

        While datainicial <> datafinal.AddDays(+1)
            Dim chdodia As String = Relatorios.Retornachdodianalista(datainicial, cargahoraria, listachcompletacargashorarias)
            Dim temferias As Boolean = Relatorios.VerificasedataeFERIASnalista(datainicial, listaferiascompleta, codigofuncionario)
            ' Codes "0000", "XXXX" and empty mark days with no expected work, and these add
            ' nothing.
            If chdodia <> "0000" And chdodia <> "XXXX" And chdodia <> "" Then
                ' When holidays are not considered, every scheduled day counts, even on holidays
                ' or vacation. When they are considered, holiday and vacation days are skipped,
                ' and the vacation flag is consulted only in that case.
                If Not consideraferiados Then
                    ' listach is a shared control, cleared and refilled for each day so that
                    ' retornasomasertrabalhadachnovo sees only that day's schedule.
                    listach.Items.Clear()
                    listach.Items.Add(retornadadoshorarios(chdodia))
                    Dim tempotrabalhadadia = retornasomasertrabalhadachnovo(listach, chdodia, 0)
                    ' A five-character "HH:MM" daily value gets seconds appended, matching the
                    ' "HH:MM:SS" form of the running total.
                    If tempotrabalhadadia.Length = 5 Then tempotrabalhadadia &= ":00"
                    tempoasertrabalhadomes = Relatorios.somahoras(tempoasertrabalhadomes, tempotrabalhadadia)
                    ' When the running sum contains a ".", it goes through
                    ' convertetempototalemhoras before the next addition.
                    If InStr(tempoasertrabalhadomes, ".") > 0 Then tempoasertrabalhadomes = Relatorios.convertetempototalemhoras(tempoasertrabalhadomes)
                ElseIf Not Relatorios.Verificasedataeferiadonalista(datainicial, listaferiadosdoperido) Then
                    If Not temferias Then
                        listach.Items.Clear()
                        listach.Items.Add(retornadadoshorarios(chdodia))
                        Dim tempotrabalhadadia = retornasomasertrabalhadachnovo(listach, chdodia, 0)
                        If tempotrabalhadadia.Length = 5 Then tempotrabalhadadia &= ":00"
                        tempoasertrabalhadomes = Relatorios.somahoras(tempoasertrabalhadomes, tempotrabalhadadia)
                        If InStr(tempoasertrabalhadomes, ".") > 0 Then tempoasertrabalhadomes = Relatorios.convertetempototalemhoras(tempoasertrabalhadomes)
                    End If
                End If
            End If
            datainicial = datainicial.AddDays(+1)
        End While
        ' Absence time in lbltempodiafalta is deducted only when the join option is checked and at
        ' least one absence day was counted. The difference then gets a ":00" seconds part.
        If chkjuntatempos.Checked And Convert.ToDouble(lbldiasemfalta.Text) > 0 Then
            tempoasertrabalhadomes = Relatorios.diferencadehoras(tempoasertrabalhadomes, lbltempodiafalta.Text)
            tempoasertrabalhadomes &= ":00"
            If InStr(tempoasertrabalhadomes, ".") > 0 Then tempoasertrabalhadomes = Relatorios.convertetempototalemhoras(tempoasertrabalhadomes)
        End If
        Return tempoasertrabalhadomes
    End Function
    ''' <summary>
    ''' Sums the worked-time column (index 3) of every listaresumo row with seconds appended; rows
    ''' from rejected pairs hold "00:00" and add nothing.
    ''' </summary>
    Private Function retornasomatotaltrabalhadanalista() As String
        Dim tempoasomar As String = "00:00:00"
        Dim u As Integer = 0
        For u = 0 To listaresumo.Items.Count - 1
            Dim itentrabalhado As New ListViewItem
            itentrabalhado = listaresumo.Items(u)
            tempoasomar = Relatorios.somahoras(tempoasomar, itentrabalhado.SubItems(3).Text & ":00")
            If InStr(tempoasomar, ".") > 0 Then tempoasomar = Relatorios.convertetempototalemhoras(tempoasomar)
        Next
        Return tempoasomar
    End Function
    ''' <summary>
    ''' Sums worked time only for rows whose schedule code in column 5 is "0000", or "XXXX" with
    ''' nonzero time.
    ''' </summary>
    Private Function retornasomatotalfolgaseferiadostrabalhados() As String
        Dim tempoasomar As String = "00:00:00"
        Dim u As Integer = 0
        For u = 0 To listaresumo.Items.Count - 1
            Dim itentrabalhado As New ListViewItem
            itentrabalhado = listaresumo.Items(u)
            Dim chdodia As String = itentrabalhado.SubItems(5).Text
            Dim totaltrabalhodia As String = itentrabalhado.SubItems(3).Text
            If totaltrabalhodia.Length < 6 Then totaltrabalhodia &= ":00"
            ' Colons are removed to test for nonzero time as a number: "08:30:00" becomes 83000
            ' and counts, while "00:00:00" becomes 0. "0000" rows are added regardless, which
            ' changes nothing when their time is zero.
            If chdodia = "0000" Or (chdodia = "XXXX" And Convert.ToInt64(totaltrabalhodia.Replace(":", "")) > 0) Then
                tempoasomar = Relatorios.somahoras(tempoasomar, totaltrabalhodia)
                If InStr(tempoasomar, ".") > 0 Then tempoasomar = Relatorios.convertetempototalemhoras(tempoasomar)
            End If
        Next
        Return tempoasomar
    End Function

End Class
