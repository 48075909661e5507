' Prints the detailed work-shift report for night-shift employees from one PrintPage handler, and
' adds two helpers that each return a single clock time for a day or Nothing. The handler reads
' the employee's data once and draws the company header and employee block. It then lists the
' markings in listahorasmarcadas next to the daily totals in listaresumo, as either two or four
' marks per line, and ends with optional summary, absence, day-off, justification, vacation and
' signature blocks. One running Y offset, SomaY, places every block, so each block pushes the
' later ones down. The form fields itematual, paginaAtual and novox carry state into the handler
' and are reset before it returns, so the next print starts again from the first marking.
Imports MySqlConnector
Imports zalratec
Partial Public Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form

#Region " Classe De Impressão de Relatório de Horas Trabalhadas usada para funcionários noturnos"

    ''' <summary>
    ''' PrintPage handler that draws the whole report on one page. It reads the period, the employee
    ''' and the display options straight from the form's controls, and the totals from labels
    ''' already filled on the form, so those must be ready before printing starts.
    ''' </summary>
    Public Sub relatoriofuncinariosnoturnos(sender As Object, Relatorio As System.Drawing.Printing.PrintPageEventArgs)
        Dim margemesquerda As Single = Relatorio.MarginBounds.Left
        Dim margemsuperior As Single = Relatorio.MarginBounds.Top
        Dim margemdireita As Single = Relatorio.MarginBounds.Right
        Dim margeminferior As Single = Relatorio.MarginBounds.Bottom
        Dim FonteLinha As Font
        Dim fonteLinha2 As Font, fonteLinha3 As Font, fontelinha4 As Font, fonteLinha5 As Font, fontelinha6 As Font, fonteLinha7 As Font
        Dim canetapincel As Pen = Pens.Black
        Dim strlinha As String = String.Empty
        Dim Linhasporpagina As Integer
        Dim linhaatual As Integer
        Dim SomaY As Integer
        Dim PaginaaPagina As Boolean
        Dim fontecabecalho As Font, fontepadrao As Font, fontenegrito1 As Font, fontepadrao2 As Font
        Dim datainicialsistema As Date
        Dim datafinalsistema As Date
        Dim data As String
        Dim cFunc As Dadosfuncionarios
        ' Setting "10" turns on the logo. Setting "09", read further down, turns on the page
        ' number in the footer.
        Dim existelogo As Boolean = Configuracoes.Retorna_opcao_padrao("10", App_Path())
        Dim strcodigofuncionario = txtcodfuncionario2.Text
        Dim strnomefuncionario = txtnomefuncionario2.Text
        ' Builds the start date as day/month/year text from three combos. The month comes from the
        ' combo's position, not its text: SelectedIndex 2 formats as "03", and no selection (-1)
        ' gives "00".
        Dim strdatainicial As String = combodia6.Text.Trim & "/" & Format(combomes6.SelectedIndex + 1, "0#").Trim & "/" & comboano6.Text.Trim
        Dim strdatafinal As String = combodia7.Text.Trim & "/" & Format(combomes7.SelectedIndex + 1, "0#").Trim & "/" & comboano7.Text.Trim
        Dim strcodigoempresa As String
        Dim existecabecalho As Boolean
        Dim codigoempresa As Integer
        existecabecalho = Configuracoes.Retorna_opcao_padrao("09", App_Path())
        linhaatual = 0
        fonteLinha = New Font("Verdana", 14, FontStyle.Bold)
        fonteLinha2 = New Font("Verdana", 10, FontStyle.Regular)
        fonteLinha3 = New Font("Verdana", 10, FontStyle.Bold)
        fonteLinha4 = New Font("Verdana", 12, FontStyle.Bold)
        fonteLinha5 = New Font("Verdana", 10, FontStyle.Bold)
        fontenegrito1 = New Font("Verdana", 8, FontStyle.Bold)
        fontepadrao = New Font("Courier New", 12, FontStyle.Regular)
        fontepadrao2 = New Font("Courier New", 8, FontStyle.Regular)
        ' Of the fonts built twice, fontepadrao, fontelinha4 and fonteLinha2, the first object is
        ' disposed at once and only the second is drawn with. So fontepadrao prints at 10 pt and
        ' fontelinha4 at 8 pt bold.
        fontepadrao.Dispose()
        fontepadrao = New Font("Courier New", 10, FontStyle.Regular)
        fontecabecalho = New Font("Verdana", 8, FontStyle.Regular)
        fonteLinha6 = New Font("Verdana", 8, FontStyle.Regular)
        fontelinha4.Dispose()
        fontelinha4 = New Font("Verdana", 8, FontStyle.Bold)
        fonteLinha2.Dispose()
        fonteLinha2 = New Font("Verdana", 10, FontStyle.Regular)
        fonteLinha7 = New Font("Verdana", 6, FontStyle.Regular)
        Dim linhasmaximaporpagina As Integer = Relatorio.MarginBounds.Height / fonteLinha6.GetHeight(Relatorio.Graphics)
        Dim listadados As New List(Of String)
        listadados = classebuscafuncionarios.Retornadadosfuncionarios(strcodigofuncionario, tipobasedados, ConexaoClienteCrypt, False, False)
        ' This method reads four positions from the employee list: 57 is the company code (for the
        ' logo and header), 7 the sector, 6 the job title and 4 the CPF printed under the
        ' signature.
        strcodigoempresa = listadados(57)


        'CARREGA A LOGOMARCA DO SISTEMA
        Dim picogo As New PictureBox
        If existelogo = True Then
            FrmTelaPrincipal.StatusServidor.Text = "Carregando Logomarca..."
            ' Repaints the status bar alone: pumping all messages here would let the preview repaint
            ' and print the document again inside this page.
            FrmTelaPrincipal.StatusStrip.Refresh()
            ' The logo is the employee's company photo (type 3), as the company register saves it.
            picogo.Image = New DadosFotos().RetornaFotoServidor(strcodigoempresa, 3, tipobasedados, ConexaoClienteCrypt, App_Path())
            FrmTelaPrincipal.StatusServidor.Text = "Emitindo Relatório..."
            If Not IsNothing(picogo.Image) Then
                ' SomaY is still 0 here because it is only set to 50 further down, so the 50x50
                ' logo sits at the very top of the page, 70 points in from the right margin.
                Relatorio.Graphics.DrawImage(picogo.Image, margemdireita - 70, SomaY, 50, 50)
            End If
            FrmTelaPrincipal.StatusStrip.Refresh()

        End If
        Dim strdatahora As String = ""
        Dim valormultacomativofixo As Double = "0,00"
        ' The layout starts at 50. The company header text gets 80 points before the separator
        ' line drawn at SomaY - 3, which puts the title at 140.
        SomaY = 50
        'CABEÇALHO 
        Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, (50), margemdireita, (50))
        SomaY = SomaY + 10
        Relatorio.Graphics.DrawString(classebuscaempresas.Retornacabecalhoempresa(strcodigoempresa, tipobasedados, ConexaoClienteCrypt, False), fontenegrito1, Brushes.Black, margemesquerda + 10, SomaY, New StringFormat()) ' Cabeçado da Empresa
        SomaY = SomaY + 80
        Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, (SomaY - 3), margemdireita, (SomaY - 3))
        Dim classeusuarios As New Dadosusuarios
        'TITULO
        Relatorio.Graphics.DrawString("Relatório Detalhado de Jornada de Trabalho", fonteLinha, Brushes.Blue, margemesquerda + 50, SomaY, New StringFormat())
        SomaY = SomaY + 30
        Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, SomaY - 5, margemdireita, SomaY - 5)
        'codigo funcionario
        Relatorio.Graphics.DrawString("Funcionário: " & strcodigofuncionario & "-" & strnomefuncionario, fontelinha4, Brushes.Black, margemesquerda + 10, SomaY, New StringFormat())
        SomaY = SomaY + 15
        ' Option "8024" (include the employee's sector, in the settings) adds the sector line under
        ' the employee name.
        If Configuracoes.Retorna_opcao_padrao("8024", App_Path()) = True Then
            Dim strsetor As String = "Setor: " & listadados(7)
            Relatorio.Graphics.DrawString(strsetor, fonteLinha6, Brushes.Black, margemesquerda, SomaY, New StringFormat())
            SomaY = SomaY + 15
        End If

        ' The job title line is shown only when its checkbox is ticked. Like the sector line, it
        ' moves every later block 15 points down.
        If ChkExibecargo.Checked = True Then
            Dim strcargo As String = "Cargo: " & listadados(6)
            Relatorio.Graphics.DrawString(strcargo, fonteLinha6, Brushes.Black, margemesquerda, SomaY, New StringFormat())
            SomaY = SomaY + 15
        End If
        Relatorio.Graphics.DrawString("Data Inicial: " & strdatainicial & "        Data Final: " & strdatafinal, fontepadrao, Brushes.Blue, margemesquerda + 10, SomaY, New StringFormat())
        SomaY = SomaY + 15
        'Imprime Título da Relatório
        Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, SomaY, margemdireita, SomaY)

        Dim contadormelhor As Integer
        ' Number of marking rows. Both layouts below walk this list and read the matching daily
        ' totals from listaresumo, so the two lists must be filled for the same period and in the
        ' same day order.
        contadormelhor = listahorasmarcadas.Items.Count
        Dim Totalpag As Integer = contadormelhor / 50
        '_________________________________________________________________________________________________________
        '----------------Relatório Antigo com 1 Marcação de entrada e a de Saída Na mesma Linha-----------------------------
        If chkimprimemarcacoes.Checked = True Then
            ' Two-mark layout: each printed line pairs one entry with the exit that follows it,
            ' plus that day's row from listaresumo.
            If Opt2marcacoes.Checked = True Then
                Relatorio.Graphics.DrawString(" Data           Entrada X Saída        CH     J.Exigida   J.Trabalhada", fontepadrao, Brushes.Black, margemesquerda + 10, SomaY, New StringFormat())
                SomaY = SomaY + 20
                Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, SomaY - 5, margemdireita, SomaY - 5)
                SomaY = SomaY + 3
                Dim str As String
                Dim stringHJ, saldo As String, strmotivo As String
                Dim linhasaida As String
                Dim contadorlinha As Integer = 1
                Dim somacarga As Integer
                Dim somahorastrabalhada As Integer
                Dim linha, indice As Integer
                Dim item As ListViewItem
                Dim linha1 As String
                str = String.Empty
                stringHJ = String.Empty
                Dim saida As String

                ' Starts at the form field itematual. Since the loop stops at count - 2, an odd
                ' last marking is never printed: with 5 rows, pairs (0,1) and (2,3) are drawn and
                ' row 4 is skipped.
                For linha = itematual To contadormelhor - 2
                    item = New ListViewItem
                    itematual = linha
                    indice = linha
                    item = listahorasmarcadas.Items(indice)
                    ' Date padded to 12 by Espacoaesquerda, then the first three letters of the
                    ' weekday name from Relatorios.diasemana, then the entry time taken from
                    ' SubItems(3).
                    str = Espacoaesquerda(item.SubItems(2).Text, 12, " ") & "   " & Mid(Relatorios.diasemana(CDate(item.SubItems(2).Text).Date.DayOfWeek), 1, 3) & "   " & item.SubItems(3).Text
                    item = listahorasmarcadas.Items(indice + 1)
                    saida = item.SubItems(3).Text
                    ' Together with the loop's own step, this moves two rows per pass, so linha
                    ' always points at an entry.
                    linha = linha + 1
                    ' Maps a marking row to its summary row. Integer "/" gives a Double that is
                    ' rounded back to Integer: row 4 gives 4/2+1 = 3, and item 3 - 1 = 2 is read.
                    ' So pair n reads listaresumo row n.
                    indice = indice / 2 + 1
                    item = listaresumo.Items(indice - 1)
                    ' Summary columns 5, then the first five characters of column 4 (hh:mm), then
                    ' column 3, laid out under the header's last three headings.
                    linhasaida = item.SubItems(5).Text & "         " & Mid(item.SubItems(4).Text, 1, 5) & "         " & item.SubItems(3).Text
                    stringHJ = str & "      " & saida & "             " & linhasaida
                    Relatorio.Graphics.DrawString(stringHJ, fontepadrao2, Brushes.Black, margemesquerda + 10, SomaY, New StringFormat())
                    SomaY = SomaY + 15
                    indice = indice + 1
                    ' contadorlinha starts at 1 and only grows while it is 60 or less, so at most
                    ' 61 lines are drawn before the loop leaves.
                    If contadorlinha > 60 Or itematual = contadormelhor Then
                        contadorlinha = 0
                        Exit For
                    Else
                        contadorlinha = contadorlinha + 1
                    End If
                Next
            Else
                ' Four-mark layout: one line per day with up to four times, the day's summary
                ' column 5 and the required time. A day with only two marks gets "--:--" in the
                ' last two slots.
                Relatorio.Graphics.DrawString("Data               EntradaXSaída   EntradaXSaída    CH    J.Trabalhada", fontepadrao, Brushes.Black, margemesquerda + 10, SomaY, New StringFormat())
                SomaY = SomaY + 25
                Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, SomaY - 5, margemdireita, SomaY - 5)
                SomaY = SomaY + 2
                Dim str, stringHJ, saldo As String, strmotivo As String, linhasaida As String, linhasaida2 As String
                Dim somacarga As Integer
                Dim linha, indice1, indice2, indice3 As Integer
                str = String.Empty
                stringHJ = String.Empty
                Dim saida, saidaatual As String, entradaatual As String, entrada2 As String, entrada3 As String
                Dim indice As Integer = 0
                Dim jtotal As String
                ' Unlike the two-mark loop, this one runs to the last row and checks itself
                ' whether rows linha+1 to linha+3 exist before reading them.
                For linha = itematual To (contadormelhor - 1)

                    saida = listahorasmarcadas.Items.Item(linha).SubItems(3).Text
                    Dim datatextobd As Date = (listahorasmarcadas.Items.Item(linha).SubItems(2).Text)
                    entradaatual = "--:--"
                    If linha < contadormelhor - 1 Then
                        ' If linha is the last row, its partner slot stays "--:--", so an odd
                        ' final mark is still printed.
                        entradaatual = listahorasmarcadas.Items(linha + 1).SubItems(3).Text   'saida da segunda marcação armazenada
                    End If
                    entrada2 = "--:--"
                    Dim datasaidatextotemp As Date = datatextobd
                    ' Reads the date of the row two ahead, if there is one. When there is none,
                    ' the current date is kept, so the day is treated as having four marks.
                    If linha + 1 < contadormelhor - 1 Then
                        datasaidatextotemp = (listahorasmarcadas.Items.Item(linha + 2).SubItems(2).Text)
                    End If
                    ' A different date two rows ahead means this day has only the two marks at
                    ' linha and linha+1.
                    If datasaidatextotemp <> datatextobd Then
                        Try
                            Dim item As New ListViewItem
                            item = listahorasmarcadas.Items(linha)
                            str = Espacoaesquerda(item.SubItems(2).Text, 12, " ") & "   " & Mid(Relatorios.diasemana(CDate(item.SubItems(2).Text).Date.DayOfWeek), 1, 3) & "   "
                            ' Fills the third and fourth time slots with fixed "--:--" so the
                            ' columns line up with four-mark days.
                            linhasaida = saida & "  " & entradaatual & "   --:--  --:--"
                            saidaatual = listaresumo.Items(indice).SubItems(5).Text
                            'jornada exigida
                            jtotal = listaresumo.Items(indice).SubItems(3).Text & ":00"
                            ' A two-mark day uses one summary row, so indice moves by one here.
                            ' Four-mark days below use two summary rows.
                            indice = indice + 1
                            linhasaida2 = "   " & saidaatual & "    " & jtotal
                            stringHJ = str & " " & linhasaida & " " & linhasaida2
                            Relatorio.Graphics.DrawString(stringHJ, fontepadrao, Brushes.Black, margemesquerda + 10, SomaY, New StringFormat())
                            SomaY = SomaY + 15
                            ' Plus the loop step, this skips the two rows just printed.
                            linha = linha + 1
                        Catch ex As Exception
                            ' On any failure, the first 150 characters of the error go to the main
                            ' status bar and the listing stops. The rest of the page is still
                            ' drawn.
                            FrmTelaPrincipal.StatusServidor.Text = "Erro analisando relatório detalhado (4 Marcações por dia)...Erro: 01 -" & Microsoft.VisualBasic.Mid(Err.Description, 1, 150)
                            Exit For
                        End Try
                    Else
                        Try
                            ' Each further slot is read only if its row exists, otherwise it stays
                            ' "--:--". Row linha+2 exists when linha+1 < count-1, and row linha+3
                            ' when linha+2 < count-1.
                            If linha + 1 < contadormelhor - 1 Then
                                entrada2 = listahorasmarcadas.Items(linha + 2).SubItems(3).Text
                            End If
                            entrada3 = "--:--"
                            If linha + 2 < contadormelhor - 1 Then
                                entrada3 = listahorasmarcadas.Items(linha + 3).SubItems(3).Text
                            End If

                            Dim item As New ListViewItem
                            item = listahorasmarcadas.Items(linha)
                            str = Espacoaesquerda(item.SubItems(2).Text, 12, " ") & "   " & Mid(Relatorios.diasemana(CDate(item.SubItems(2).Text).Date.DayOfWeek), 1, 3) & "   "
                            linhasaida = saida & "  " & entradaatual & "   " & entrada2 & "  " & entrada3
                            saidaatual = listaresumo.Items(indice).SubItems(5).Text
                            'jornada exigida
                            jtotal = listaresumo.Items(indice).SubItems(3).Text & ":00"
                            Dim jent As String = "00:00:00"
                            ' The required time for a four-mark day is the sum of two summary
                            ' rows, indice and indice+1. When indice is the last summary row, only
                            ' its own value is used with "00:00:00", and indice is not moved.
                            If indice < listaresumo.Items.Count - 1 Then
                                jent = listaresumo.Items(indice + 1).SubItems(3).Text & ":00"
                                indice = indice + 2
                            End If
                            ' Both parts are written as hh:mm:ss by adding ":00", then added with
                            ' Relatorios.somahoras and turned into hours by
                            ' convertetempototalemhoras before printing.
                            jtotal = Relatorios.somahoras(jtotal, jent)
                            jtotal = Relatorios.convertetempototalemhoras(jtotal)
                            linhasaida2 = "   " & saidaatual & "    " & jtotal
                            stringHJ = str & " " & linhasaida & " " & linhasaida2
                            Relatorio.Graphics.DrawString(stringHJ, fontepadrao, Brushes.Black, margemesquerda + 10, SomaY, New StringFormat())
                            SomaY = SomaY + 15
                            ' Plus the loop step, this skips the four rows of the day.
                            linha = linha + 3
                        Catch ex As Exception
                            FrmTelaPrincipal.StatusServidor.Text = "Erro analisando relatório detalhado (4 Marcações por dia)...Erro: 02 -" & Microsoft.VisualBasic.Mid(Err.Description, 1, 150)
                            Exit For
                        End Try
                    End If
                Next
            End If
        End If
        ' Page counter shown in the footer when setting "09" is on. It is reset to 0 at the end of
        ' this handler.
        paginaAtual += 1
        '__________________________________________________________________________________________________________

        Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, (50), margemesquerda, margeminferior)
        ' Side borders run from the top line at 50 down to the bottom margin, which closes the
        ' frame together with the bottom line.
        Relatorio.Graphics.DrawLine(canetapincel, margemdireita, (50), margemdireita, margeminferior)
        Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, margeminferior, margemdireita, margeminferior)
        ' Footer on the bottom margin with the print time, application name and the version shown
        ' on the About form.
        Relatorio.Graphics.DrawString(Now & " - Aplicativo: " & nomeaplicativo & " v." & FrmSobre.lblversao.Text & " - www.sistemaponto.example", fontecabecalho, Brushes.Black, margemesquerda, (margeminferior), New StringFormat())
        If existecabecalho = True Then
            Relatorio.Graphics.DrawString("Pág. " & paginaAtual.ToString, fontecabecalho, Brushes.Black, margemdireita - 50, (margeminferior), New StringFormat())
        End If
        ' The summary blocks below are drawn as rows of two items each, at x offsets 10 and 285,
        ' and each row advances SomaY by 15.
        SomaY = SomaY + 5
        If chkresumohoraextra.Checked = True Then
            Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, (SomaY - 5), margemdireita, (SomaY - 5)) '1ª Linha do título
            SomaY = SomaY + 5
            Relatorio.Graphics.DrawString("Tempo Total Trabalhado (" & lbltotaltrabalhado.Text & ") ", fontenegrito1, Brushes.DarkGreen, margemesquerda + 10, SomaY, New StringFormat())
            Relatorio.Graphics.DrawString("Tempo que Deveria ser Trabalhado (" & lbltempoasertrabalhado.Text & ") ", fontenegrito1, Brushes.Blue, margemesquerda + 285, SomaY, New StringFormat())
            SomaY = SomaY + 15
            ' Whether lblhoraextraconvencional is visible picks between overtime (green) and debt
            ' hours (red) for this slot.
            If lblhoraextraconvencional.Visible = True Then
                Relatorio.Graphics.DrawString("Horas Extras Totais (" & lblhoraextraconvencional.Text & ") ", fontenegrito1, Brushes.Green, margemesquerda + 10, SomaY, New StringFormat())
            Else
                Relatorio.Graphics.DrawString("Horas Devedoras (" & lbltotalhorasdevedoras.Text & ") ", fontenegrito1, Brushes.Red, margemesquerda + 10, SomaY, New StringFormat())
            End If
        End If
        ' The night bonus is printed only when its checkbox is ticked and its label is visible, at
        ' the right-hand slot of the current row.
        If chkexibeadiconalnoturno.Checked = True Then
            If lbladicionalnoturno.Visible = True Then
                Relatorio.Graphics.DrawString("Adicional Noturno (" & lbladicionalnoturno.Text & ") ", fontenegrito1, Brushes.Black, margemesquerda + 285, SomaY, New StringFormat())
            End If
        End If
        SomaY = SomaY + 15
        If chkexibefolgaeferiado.Checked = True Then
            Relatorio.Graphics.DrawString("Folgas e Feriados Trabalhados (" & lblfolgaseferiados.Text & ") ", fontenegrito1, Brushes.Green, margemesquerda + 10, SomaY, New StringFormat())
        End If
        If chkhorasextrasparcial.Checked = True Then

            ' Compares two hh:mm labels as numbers by removing the colon, e.g. "12:30" becomes
            ' 1230 and "08:15" becomes 815, so green is chosen. A label holding anything other
            ' than digits and colons makes Convert.ToInt64 throw.
            If Convert.ToInt64(lblhoraextraconvencional.Text.Replace(":", "")) >= Convert.ToInt64(lblfolgaseferiados.Text.Replace(":", "")) Then
                Relatorio.Graphics.DrawString(chkhorasextrasparcial.Text & " (" & lbltempoextraparcial.Text & ") ", fontenegrito1, Brushes.Green, margemesquerda + 285, SomaY, New StringFormat())
            Else
                Relatorio.Graphics.DrawString(chkhorasextrasparcial.Text & " Devedora (" & lbltempoextraparcial.Text & ") ", fontenegrito1, Brushes.Red, margemesquerda + 285, SomaY, New StringFormat())
            End If
        End If
        SomaY = SomaY + 15
        If chkexibediasfalta.Checked = True Then
            Relatorio.Graphics.DrawString("Total Dias em Falta (" & lbldiasemfalta.Text & ") ", fontenegrito1, Brushes.Red, margemesquerda + 10, SomaY, New StringFormat())
        End If
        If Chkexibetempofaltas.Checked = True Then
            Relatorio.Graphics.DrawString("Tempo de Dias em Falta ( " & lbltempodiafalta.Text & ") ", fontenegrito1, Brushes.Red, margemesquerda + 285, SomaY, New StringFormat())
        End If
        SomaY = SomaY + 15
        If chkexibediasfalta.Checked = True Then
            ' datasfalta and totalmodfaltas are form fields. The list is drawn only when
            ' non-empty, but the height in totalmodfaltas is added whenever the option is ticked.
            If datasfalta <> "" Then
                Relatorio.Graphics.DrawString("Datas em Falta: " & vbCrLf & datasfalta, fonteLinha7, Brushes.Red, margemesquerda + 10, SomaY, New StringFormat())
            End If
            SomaY = SomaY + totalmodfaltas
        End If
        If chklistadiasfolga.Checked = True Then
            'Imprime Relação de Dias de Folga
            Dim datasdsr As String = ""
            Dim contadorlinhas As Integer = 1
            ' Rows of listadatasch whose column 1 is "0000" are taken as days off or holidays, and
            ' their text is joined with ", ".
            For I = 0 To listadatasch.Items.Count - 1
                If listadatasch.Items.Item(I).SubItems(1).Text = "0000" Then
                    datasdsr = datasdsr & listadatasch.Items.Item(I).Text & ", "
                    ' The break test uses the index in the whole list, not the number of dates
                    ' collected, so a line break is added only when a matching row falls on index
                    ' 11, 22 and so on.
                    If I > 0 And 0 = (I Mod 11) Then
                        contadorlinhas = contadorlinhas + 1
                        datasdsr = datasdsr & vbCrLf
                    End If
                End If
            Next
            If datasdsr = "" Then
                datasdsr = "Não Há Dias em Folga ou Feriado"
            Else
                ' Drops the last two characters, which are the ", " after the final date, or the
                ' line break when the final date closed a line.
                datasdsr = Microsoft.VisualBasic.Mid(datasdsr, 1, datasdsr.Length - 2)
            End If
            Relatorio.Graphics.DrawString("Dias de Folga (DSR) e Feriados:" & vbCrLf & datasdsr, fonteLinha7, Brushes.Green, margemesquerda + 10, SomaY, New StringFormat())

            ' Moves down 15 points for each text line counted, and contadorlinhas starts at 1 for
            ' the first line.
            For J = 1 To contadorlinhas
                SomaY = SomaY + 15
            Next
        End If
        ' The justifications block is added only while SomaY is still at or above 1000 points down
        ' the page.
        If chkapresentacao.Checked = True And SomaY <= 1000 Then
            listaapresentacoes.Visible = True
            Dim contador As Integer
            listaapresentacoes.Items.Clear()
            ' The hidden list control is filled for the same employee and period, used as the data
            ' source, and hidden again after drawing.
            preenchelistaapresentacoesperiodo(strcodigofuncionario, strdatainicial, strdatafinal, listaapresentacoes, strnomefuncionario)
            Dim conta As Short = listaapresentacoes.Items.Count
            If conta > 0 Then
                SomaY = SomaY + 20
                Relatorio.Graphics.DrawLine(canetapincel, margemesquerda + 20, SomaY, margemdireita - 20, SomaY)
                Relatorio.Graphics.DrawString("Apresentações de Justificativas no Período", fonteLinha3, Brushes.Blue, margemesquerda + 170, SomaY + 5, New StringFormat())
                SomaY = SomaY + 25
                Relatorio.Graphics.DrawLine(canetapincel, margemesquerda + 20, SomaY, margemdireita - 20, SomaY)

                Relatorio.Graphics.DrawString("Data Início | Data Final  | Tipo Apresentação     | Motivo/Descrição                                                                          | Inserido", fonteLinha7, Brushes.Red, margemesquerda + 20, SomaY, New StringFormat())
                SomaY = SomaY + 10
                Relatorio.Graphics.DrawLine(canetapincel, margemesquerda + 20, SomaY, margemdireita - 20, SomaY)
                SomaY = SomaY + 5
                For contador = 0 To conta - 1
                    Dim item As New ListViewItem
                    item = listaapresentacoes.Items(contador)
                    ' Columns: start and end dates, the type through Espacoaesquerda at width 25,
                    ' the description at width 80, then the inserted column, separated by " | ".
                    strlinha = item.SubItems(2).Text & "  " & item.SubItems(3).Text & "  " & Espacoaesquerda(item.SubItems(5).Text, 25, " ") & " | " & Espacoaesquerda(item.SubItems(4).Text, 80, " ") & " | " & item.SubItems(6).Text
                    Relatorio.Graphics.DrawString(strlinha, fonteLinha7, Brushes.Black, margemesquerda + 20, SomaY, New StringFormat())
                    SomaY = SomaY + 15
                Next
                SomaY = SomaY + 10
                Relatorio.Graphics.DrawLine(canetapincel, margemesquerda, SomaY, margemdireita, SomaY)
            Else
                SomaY = SomaY + 15
                Relatorio.Graphics.DrawString("Não Há Apresentações de Justificativas no Período", fonteLinha7, Brushes.Blue, margemesquerda + 120, SomaY + 5, New StringFormat())
                SomaY = SomaY + 20
            End If
            listaapresentacoes.Visible = False
        End If
        'EXIBE DATAS DE FÉRIA NO PERÍODO
        If chkverificaferias.Checked = True Then
            ' strdiasemferias is a form field. Nothing is drawn or reserved when it is blank, and
            ' 45 points are reserved for its text otherwise.
            If strdiasemferias.Trim <> "" Then
                SomaY = SomaY + 15
                Relatorio.Graphics.DrawString("Dias Em Férias/Licenças no Período:" _
                & vbCrLf & strdiasemferias, fonteLinha7, Brushes.Blue, margemesquerda, SomaY + 5, New StringFormat())
                SomaY = SomaY + 45
            End If
        End If
        'IMPRIME ASSINATURA
        SomaY = SomaY + 20
        ' Signature line inset 140 points from each margin, with the employee name and CPF printed
        ' below it.
        Relatorio.Graphics.DrawLine(canetapincel, margemesquerda + 140, SomaY, margemdireita - 140, SomaY)
        SomaY = SomaY + 10
        Relatorio.Graphics.DrawString(strnomefuncionario & " CPF: " & listadados(4), fontelinha4, Brushes.Black, margemesquerda + 160, SomaY, New StringFormat())
        ' Every font created above is disposed here, after the last text that uses them has been
        ' drawn.
        FonteLinha.Dispose() : fonteLinha2.Dispose() : fonteLinha3.Dispose() : fontelinha4.Dispose() : fonteLinha5.Dispose() : fontelinha6.Dispose() : fonteLinha7.Dispose()
        fontenegrito1.Dispose() : fontepadrao.Dispose() : fontepadrao2.Dispose() : fontecabecalho.Dispose()
        contador = 0
        ' These resets, together with HasMorePages = False, make the job end after this page and
        ' make the next preview or print start again from marking 0.
        itematual = 0
        SomaY = 0
        '_______________________________________________________________________________________________________
        novox = 0
        paginaAtual = 0
        Relatorio.HasMorePages = False
    End Sub
#End Region
    ''' <summary>
    ''' Returns as HH:mm the earlier of the times given by retornamenormarcacaooriginaldodia and
    ''' retornamenormarcacaoinseridododia for the same date and employee. It returns the single one
    ''' when only one is found, and Nothing when neither is.
    ''' </summary>
    Public Function retornaprimeiramarcacaododiaposterior(ByVal datamarcada As Date, ByVal codigofuncionario As String) As String
        Dim primeiramarcacaooriginaldodia As Date = "01/01/2012"
        Dim datafinal As String, ultimaentrada As String, segundaentrada As String
        Dim datapesquisada As Date
        ' The sentinel date set above stands for "no time found". It is replaced only by a value
        ' actually returned.
        ultimaentrada = retornamenormarcacaooriginaldodia(datamarcada, codigofuncionario)
        If IsNothing(ultimaentrada) = False Then
            primeiramarcacaooriginaldodia = CDate(ultimaentrada)
        End If
        Dim primeiramarcacaoinseridododia As String = retornamenormarcacaoinseridododia(datamarcada, codigofuncionario)
        ' This takes the inserted time when there is no original one. When both exist, the Else
        ' branch keeps whichever is earlier.
        If IsNothing(primeiramarcacaoinseridododia) = False And IsNothing(ultimaentrada) = True Then
            primeiramarcacaooriginaldodia = CDate(primeiramarcacaoinseridododia)
        Else
            If IsNothing(primeiramarcacaoinseridododia) = False Then
                If primeiramarcacaooriginaldodia > CDate(primeiramarcacaoinseridododia) Then
                    primeiramarcacaooriginaldodia = CDate(primeiramarcacaoinseridododia)
                End If
            End If
        End If
        ' Still holding the sentinel means neither helper returned a value, so the result is
        ' Nothing.
        If primeiramarcacaooriginaldodia <> CDate("01/01/2012") Then
            datafinal = Format(primeiramarcacaooriginaldodia, "HH:mm")
        Else
            datafinal = Nothing
        End If
        Return datafinal
    End Function
    ''' <summary>
    ''' Reads the hora values from table originals for this employee on the day before datamarcada
    ''' and returns the latest as HH:mm. It returns Nothing when there are no rows or when any step
    ''' fails.
    ''' </summary>
    Public Function retornamaiormarcacaooriginaldodia(ByVal datamarcada As Date, ByVal codigofuncionario As String) As String
        ' The previous day is sent as dd/MM/yyyy text. AddDays handles month and year boundaries,
        ' e.g. the first of a month gives the last day of the month before.
        Dim datacomparardata As String = Format(datamarcada.AddDays(-1), "dd/MM/yyyy")
        Dim dataprimeiraentrada As Date = "01/01/2012"
        Dim datafinal As String
        Dim segundamarcacao As String = "01/01/2012"
        Dim datapesquisada As Date
        Dim datatextobd As Date
        ' One parameterised query text is shared by the SQL Server and MySQL commands, and only
        ' the one chosen by tipobasedados is run.
        Dim selectpesquisado As String = "SELECT hora FROM originals where codigofuncionario = @codigofuncionario and data = @data"
        Dim tabelamarcacaoentradas As New DataTable
        Dim ds2 As New DataSet
        Dim conexao As New SqlClient.SqlConnection(ConexaoClienteCrypt)
        Dim consultaentradas As New SqlClient.SqlCommand(selectpesquisado, conexao)
        consultaentradas.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, ""))
        consultaentradas.Parameters.AddWithValue("@data", datacomparardata)
        'CONEXÃO MYSQL
        Dim conexaomy As New MySqlConnection(ConexaoClienteCrypt)
        Dim consultaentradaMY As New MySqlCommand(selectpesquisado, conexaomy)
        consultaentradaMY.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, ""))
        consultaentradaMY.Parameters.AddWithValue("@data", datacomparardata)
        Try
            ' tipobasedados "2" selects MySQL, and any other value selects SQL Server.
            If tipobasedados = "2" Then
                consultaentradaMY.CommandText = selectpesquisado
                consultaentradaMY.Connection = conexaomy
                conexaomy.Open()
                Dim myDA As New MySqlDataAdapter(consultaentradaMY)
                myDA.Fill(ds2)
                tabelamarcacaoentradas = ds2.Tables(0)
                conexaomy.Close()
            Else
                consultaentradas.CommandText = selectpesquisado
                consultaentradas.Connection = conexao
                conexao.Open()
                Dim da As New SqlClient.SqlDataAdapter(consultaentradas)
                da.Fill(ds2)
                tabelamarcacaoentradas = ds2.Tables(0)
                conexao.Close()
            End If

            For Each linha As DataRow In tabelamarcacaoentradas.Rows
                Dim Item2 As New ListViewItem
                segundamarcacao = linha.Item("hora").ToString
                ' Five-character times such as "17:30" become "17:30:00" before being turned into
                ' dates. An empty value makes the date conversion throw, and the function then
                ' returns Nothing.
                If segundamarcacao <> "" And segundamarcacao.Length = 5 Then segundamarcacao = segundamarcacao & ":00"
                ' The first row always replaces the sentinel, and later rows replace the kept
                ' value only when later. Rows "07:58", "12:01", "17:30" give "17:30".
                If dataprimeiraentrada = CDate("01/01/2012") Then
                    dataprimeiraentrada = segundamarcacao
                Else
                    If CDate(segundamarcacao) > dataprimeiraentrada Then
                        dataprimeiraentrada = segundamarcacao
                    End If
                End If
            Next
            ' The sentinel is still here only when the query returned no rows.
            If dataprimeiraentrada <> CDate("01/01/2012") Then
                datafinal = Format(dataprimeiraentrada, "HH:mm")
            Else
                datafinal = Nothing
            End If


            Return datafinal
        Catch ex As Exception
            ' Any failure in connecting, querying or converting gives Nothing, the same result as
            ' "no marking found".
            retornamaiormarcacaooriginaldodia = Nothing
        Finally
            ' Both connections and both commands are disposed on every path, including the early
            ' Return.
            consultaentradaMY.Dispose()
            conexaomy.Dispose()
            consultaentradas.Dispose()
            conexao.Dispose()
        End Try

    End Function

End Class
