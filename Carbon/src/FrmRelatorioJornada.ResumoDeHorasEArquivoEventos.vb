' Builds the hours summary report and the events file from the rows already loaded into
' listaresumofuncionarios. It also has a few handlers for the form's buttons and checkboxes.
' Printing and preview share one PrintDocument whose PrintPage handler,
' relatorioresumodehorastrabalhadas, draws one page per call. Between calls, form fields hold the
' paging state: itematual is the next row, novox counts the lines on the current page, and
' paginaAtual is the page number. The export writes the same rows as a semicolon-separated text
' file, and can e-mail it to the accounting address stored for the company picked in
' comboempresas2.
Partial Public Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The sector combo appears only while the checkbox is ticked, so the choice of sector is
    ''' hidden unless the user asks for it.
    ''' </summary>
    Private Sub chkescolhesetor_CheckedChanged(sender As Object, e As EventArgs) Handles chkescolhesetor.CheckedChanged
        If chkescolhesetor.Checked Then
            combosetor.Visible = True
        Else
            combosetor.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Draws the summary into the preview control of frmfolhaderelatorio and then shows that form.
    ''' </summary>
    Private Sub cmdimprimeresumo_Click(sender As Object, e As EventArgs) Handles cmdimprimeresumo.Click
        impressaomodosimples = False
        gerarrelatorioresumodehorasfuncionarios(False) 'IMPRESSÃO EM PREVIEW.   
        frmfolhaderelatorio.Show()
    End Sub
    Public Sub gerarrelatorioresumodehorasfuncionarios(imprime As Boolean) 'True=Na Impressora. False=Preview.
        ' A new PrintDocument is made on every call, so the PrintPage handler is attached only
        ' once for each print or preview.
        Dim prntdoc As New System.Drawing.Printing.PrintDocument

        prntdoc.DocumentName = "Resumo de Horas Trabalhadas"
        listaresumofuncionarios.ListViewItemSorter = New ListViewItemComparer(0, SortOrder.None)
        ' Paging starts with one line already counted, so the first page fits one row fewer than
        ' the pages after it. itematual is not set here; it is reset when the last page finishes.
        Me.novox = 1
        paginaAtual = 1
        AddHandler prntdoc.PrintPage, AddressOf relatorioresumodehorastrabalhadas
        Dim prntdialg As New PrintDialog

        If imprime Then
            dt(2) = dt(0)
            With prntdialg
                paginaAtual = 1
                .Document = prntdoc
                .AllowSelection = True
                .AllowSomePages = True
                ' The printer is used only when the dialog returns OK; if it is cancelled, nothing
                ' is printed.
                If .ShowDialog = DialogResult.OK Then
                    prntdoc.Print()
                End If
            End With
        Else
            Dim PPV As PrintPreviewControl
            PPV = frmfolhaderelatorio.PrintPreviewControl1
            PPV.Document = prntdoc
            PPV.Text = "Resumo de Horas Trabalhadas"
            PPV.Show()
            ' Zoom is a scale where 1 means 100 percent, so each call raises the preview by one
            ' whole step.
            frmfolhaderelatorio.PrintPreviewControl1.Zoom = frmfolhaderelatorio.PrintPreviewControl1.Zoom + 1
        End If
    End Sub
    ''' <summary>
    ''' Draws one page each time it runs: the header, then rows from itematual onward, then the
    ''' frame and footer. It sets HasMorePages so the document calls it again for the next page.
    ''' </summary>
    Public Sub relatorioresumodehorastrabalhadas(sender As Object, Relatorio As System.Drawing.Printing.PrintPageEventArgs)
        Dim left As Single = Relatorio.MarginBounds.Left
        Dim top As Single = Relatorio.MarginBounds.Top
        Dim Right As Single = Relatorio.MarginBounds.Right
        Dim Bottom As Single = Relatorio.MarginBounds.Bottom
        Dim blackpen As Pen = Pens.Black
        Dim objtitulo As Font
        Dim objsubtitulos As Font
        Dim objitens As Font
        Dim objtextoitens As Font
        Dim objtitulofaltas As Font
        Dim objitensfaltas As Font

        Dim objresumo As Font
        Dim objrodape As Font
        Dim objtitulosaldo As Font
        Dim aliqinss As String = String.Empty
        Dim idempresa As String
        Dim posicao_y As Integer
        Dim blackbrush As Brush = Brushes.Black
        Dim ajuste As Boolean
        Dim objtitulo1 As Font
        Dim objtitulo2 As Font
        Dim objitensrodape As Font
        Dim pos As Integer
        Dim justificado As Boolean

        justificado = FuncoesGerais.Configuracoes.Retorna_opcao_padrao("10", App_Path)
        ajuste = FuncoesGerais.Configuracoes.Retorna_opcao_padrao("09", App_Path)

        ' The month combo's index is zero-based: index 2 becomes 3 and is formatted "03", and the
        ' result is joined with the day and year as day/month/year.
        Dim datainicio = combodia6.Text.Trim & "/" & Format(combomes6.SelectedIndex + 1, "0#").Trim & "/" & comboano6.Text.Trim
        Dim datafinal = combodia7.Text.Trim & "/" & Format(combomes7.SelectedIndex + 1, "0#").Trim & "/" & comboano7.Text.Trim
        objtitulo = New Font("Verdana", 14, FontStyle.Bold)
        objsubtitulos = New Font("Verdana", 10, FontStyle.Regular)
        objitens = New Font("Verdana", 10, FontStyle.Bold)
        objtitulo1 = New Font("Verdana", 12, FontStyle.Bold)
        objtitulo2 = New Font("Verdana", 10, FontStyle.Bold)
        objtitulosaldo = New Font("Verdana", 8, FontStyle.Bold)
        objtextoitens = New Font("Courier New", 8, FontStyle.Regular)
        objtitulofaltas = New Font("Verdana", 8, FontStyle.Regular)
        objresumo = New Font("Verdana", 8, FontStyle.Regular)
        objitensfaltas = New Font("Verdana", 8, FontStyle.Bold)
        objitensrodape = New Font("Verdana", 10, FontStyle.Regular)
        objrodape = New Font("Verdana", 6, FontStyle.Regular)
        Dim ser As Single
        ser = Relatorio.MarginBounds.Height / objresumo.GetHeight(Relatorio.Graphics)
        ' For a combo text such as "Loja - 7", InStr finds the dash at 6 and Mid starts at 8,
        ' skipping the dash and the space, which gives "7". Text with no dash falls back to
        ' company 1.
        pos = InStr(comboempresas2.Text, "-")
        If pos > 0 Then
            idempresa = Mid(comboempresas2.Text, pos + 2)
        Else
            idempresa = 1
        End If
        Dim imagem As New PictureBox
        If justificado Then
            frmtelaprincipal.StatusServidor.Text = "Carregando Logomarca..."
            ' Repaints the status bar alone: pumping all messages here would let the preview repaint
            ' and print the document again inside this page.
            frmtelaprincipal.StatusStrip.Refresh()
            ' The logo is the chosen company's photo (type 3), as the company register saves it.
            imagem.Image = New zalratec.DadosFotos().RetornaFotoServidor(idempresa, 3, tipobasedados, ConexaoClienteCrypt, App_Path())
            frmtelaprincipal.StatusServidor.Text = "Emitindo Relatório..."
            ' posicao_y has not been set yet at this point, so it is still 0. The 50 by 50 logo is
            ' therefore drawn at the page's top edge, 70 units in from the right margin.
            If Not IsNothing(imagem.Image) Then Relatorio.Graphics.DrawImage(imagem.Image, Right - 70, posicao_y, 50, 50)
            frmtelaprincipal.StatusStrip.Refresh()
        End If
        Dim empresa As String = ""
        Dim tamanho As Double
        tamanho = "0,00"
        ' The header is laid out top to bottom by adding fixed steps to posicao_y, starting at 50.
        posicao_y = 50
        Relatorio.Graphics.DrawLine(blackpen, left, 50, Right, 50)
        posicao_y = posicao_y + 10
        Dim dadosempresa As String
        dadosempresa = classebuscaempresas.Retornacabecalhoempresa(idempresa, tipobasedados, ConexaoClienteCrypt, False)
        Relatorio.Graphics.DrawString(dadosempresa, objtitulosaldo, blackbrush, left + 10, posicao_y, New StringFormat)
        posicao_y = posicao_y + 90
        Relatorio.Graphics.DrawLine(blackpen, left, posicao_y - 3, Right, posicao_y - 3)
        Dim responsavelponto As New zalratec.Dadosusuarios

        Relatorio.Graphics.DrawString("Resumo de Horas Trabalhadas", objtitulo, Brushes.Blue, left + 150, posicao_y, New StringFormat)

        posicao_y = posicao_y + 30
        Relatorio.Graphics.DrawLine(blackpen, left, posicao_y - 5, Right, posicao_y - 5)
        posicao_y = posicao_y + 5
        Relatorio.Graphics.DrawString("Período: " & datainicio & " Até: " & datafinal, objsubtitulos, Brushes.Black, left + 10, posicao_y, New StringFormat)
        posicao_y = posicao_y + 25
        Relatorio.Graphics.DrawLine(blackpen, left, posicao_y - 5, Right, posicao_y - 5)

        Dim linha As String
        linha = "Nome                   Código Trabalhadas Extras Devedoras Folgas  Noturno  Faltas"
        ' When the partial-overtime box is ticked, an extra column is added. Its percentage comes
        ' from a stored text option.
        If chkhorasextrasparcial.Checked Then
            linha = linha & "  HE" & FuncoesGerais.Configuracoes.Retorna_opcaotexto_padrao("130", App_Path) & "%"
        End If
        Relatorio.Graphics.DrawString(linha, objtextoitens, Brushes.Black, left + 10, posicao_y, New StringFormat)
        posicao_y = posicao_y + 15
        Relatorio.Graphics.DrawLine(blackpen, left, posicao_y, Right, posicao_y)
        posicao_y = posicao_y + 5
        Dim texto As String = String.Empty
        Dim i As Integer ' item
        Dim totalitens As Integer
        Dim tp As Integer
        totalitens = 0
        totalitens = listaresumofuncionarios.Items.Count  'TOTAL DE ITENS QUE EXISTE.
        tp = 0
        tp = listaresumofuncionarios.Items.Count / 20  ' é o numero de paginas que serão impressas

        ' Resumes at itematual, so each new page continues where the previous page stopped.
        For i = itematual To totalitens - 1
            Dim itemlista As New ListViewItem
            itemlista = listaresumofuncionarios.Items(i)
            ' The columns are padded to fixed widths and printed in Courier New so they line up
            ' under the header. Mid(..., Length - 3) drops the last three characters, so
            ' "08:30:00" prints as "08:30". Each of these subitems must have at least three
            ' characters.
            texto = (FuncoesGerais.Espacoaesquerda(itemlista.Text.Trim, 25, " ") & " " & FuncoesGerais.Espacoaesquerda(itemlista.SubItems(1).Text, 4, " ") & "  " & FuncoesGerais.Espacoadireita(Mid(itemlista.SubItems(2).Text, 1, itemlista.SubItems(2).Text.Length - 3), 7, " ") & "  " & FuncoesGerais.Espacoadireita(Mid(itemlista.SubItems(3).Text, 1, itemlista.SubItems(3).Text.Length - 3), 7, " ") & "  " & FuncoesGerais.Espacoadireita(Mid(itemlista.SubItems(4).Text, 1, itemlista.SubItems(4).Text.Length - 3), 7, " ") & "  " & FuncoesGerais.Espacoadireita(Mid(itemlista.SubItems(5).Text, 1, itemlista.SubItems(5).Text.Length - 3), 7, " ") & "  " & FuncoesGerais.Espacoadireita(Mid(itemlista.SubItems(6).Text, 1, itemlista.SubItems(6).Text.Length - 3), 7, " ") & "  " & FuncoesGerais.Espacoadireita(itemlista.SubItems(7).Text, 4, " "))
            If chkhorasextrasparcial.Checked Then
                texto = texto & " " & FuncoesGerais.Espacoadireita(Mid(itemlista.SubItems(9).Text, 1, itemlista.SubItems(9).Text.Length - 3), 7, " ") & vbCrLf
            End If
            Relatorio.Graphics.DrawString(texto, objtextoitens, Brushes.Green, left + 10, posicao_y, New StringFormat)
            posicao_y = posicao_y + 15
            novox = novox + 1
            itematual = i + 1
            ' A page ends after its row that brings novox to 47. That gives 46 rows on the first
            ' page, which starts at 1, and 47 rows on later pages, which start at 0.
            If novox > 46 Then
                novox = 0
                Exit For
            End If
        Next
        ' The closing lines are drawn only when every row is printed and fewer than 18 lines are
        ' used on this page. For example, 10 rows on the first page end with novox 11, so the
        ' lines are drawn and novox becomes 12.
        If itematual >= totalitens And novox < 18 Then
            posicao_y = posicao_y + novox
            Relatorio.Graphics.DrawLine(blackpen, left, posicao_y - 5, Right, posicao_y - 5)
            posicao_y = posicao_y + 10
            Relatorio.Graphics.DrawLine(blackpen, left, posicao_y - 2, Right, posicao_y - 2)
            posicao_y = posicao_y + 20
            novox = novox + 1
        Else
            novox = 0
        End If
        ' The page frame and footer are drawn on every page, whether or not rows remain.
        Relatorio.Graphics.DrawLine(blackpen, left, 50, left, Bottom)
        Relatorio.Graphics.DrawLine(blackpen, Right, 50, Right, Bottom)
        Relatorio.Graphics.DrawLine(blackpen, left, Bottom, Right, Bottom)
        Relatorio.Graphics.DrawString(Date.Now & " - Aplicativo: " & nomeaplicativo & " v." & FrmSobre.lblversao.Text & " - " & "www.ponto-relatorios.example", objtitulofaltas, Brushes.Black, left, Bottom, New StringFormat)
        ' The page number is printed only when the option read into ajuste is set.
        If ajuste Then Relatorio.Graphics.DrawString("Pág. " & paginaAtual.ToString, objtitulofaltas, Brushes.Black, Right - 50, Bottom, New StringFormat)
        ' The fonts are made again on each call, so they are disposed on each page.
        objtitulo.Dispose() : objsubtitulos.Dispose() : objitens.Dispose() : objtitulo1.Dispose() : objtitulo2.Dispose() : objtitulosaldo.Dispose()
        objtextoitens.Dispose() : objtitulofaltas.Dispose() : objresumo.Dispose() : objitensfaltas.Dispose() : objitensrodape.Dispose() : objrodape.Dispose()
        imagem.Dispose()
        ' This stops only when all rows are printed and novox is above 0. The state is reset so
        ' the next print or preview starts again at the first row and page 1.
        If itematual >= totalitens And novox > 0 Then
            itematual = 0
            posicao_y = 0
            novox = 0
            paginaAtual = 1
            Relatorio.HasMorePages = False
            Exit Sub
        Else
            paginaAtual = paginaAtual + 1
            Relatorio.HasMorePages = True
        End If
    End Sub
    Private Sub cmdexportaarquivoeventos_Click(sender As Object, e As EventArgs) Handles cmdexportaarquivoeventos.Click
        Dim datainicio As String
        Dim datafinal As String
        Dim arquivo As String
        Dim empresa As String = String.Empty
        Dim pos As Integer
        Dim arquivogerado As Boolean = False
        Dim emailcontabilidade As String
        Dim enviaremailcontabilidade As Boolean = False
        pos = InStr(comboempresas2.Text, "-")
        If pos > 0 Then
            empresa = Mid(comboempresas2.Text, pos + 2)
        Else
            empresa = 1
        End If
        ' The company data at index 55 is used as the accounting e-mail. It is shown in the
        ' question and used as the recipient.
        emailcontabilidade = classebuscaempresas.Retornadadosempresas(empresa, tipobasedados, ConexaoClienteCrypt)(55)

        enviaremailcontabilidade = False
        If MsgBox("Deseja enviar o Arquivo Gerado para contabilidade?" & vbCr & "E-mail:" & emailcontabilidade, MsgBoxStyle.Question + MsgBoxStyle.YesNo, nomeaplicativo) = vbYes Then
            enviaremailcontabilidade = True
        Else
            enviaremailcontabilidade = False
        End If
        Dim emailcontabilidadeenvio = emailcontabilidade
        ' If the user wants to send the file but no address is stored, the handler stops before
        ' asking where to save.
        If enviaremailcontabilidade = True And emailcontabilidade = "" Then
            MsgBox("Cadastre o E-mail da Contabilidade no Cadastro de Empresas!", MsgBoxStyle.Information, nomeaplicativo)
            Exit Sub
        End If
        Dim dlg As New SaveFileDialog
        dlg.Title = "Exportação de Dados via Arquivo Texto"
        dlg.InitialDirectory = "C:\MelviVex"
        dlg.FileName = "PONTO.txt"
        dlg.Filter = "Arquivos Tipo Texto (*.txt)|*.txt"
        ' If the save dialog is cancelled, arquivogerado stays False, so no e-mail is sent.
        If dlg.ShowDialog() = DialogResult.OK Then
            ' The events file: the period's analysed totals, a header line and one line per employee of the summary, columns separated by ";".
            IO.File.WriteAllLines(dlg.FileName, {String.Join(";", listaresumofuncionarios.Columns.Cast(Of ColumnHeader).Select(Function(coluna) coluna.Text))}.Concat(listaresumofuncionarios.Items.Cast(Of ListViewItem).Select(Function(item) String.Join(";", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(coluna) coluna.Text)))))
            arquivogerado = True
        End If
        ' The chosen path and the period are read even when nothing was saved. They are used only
        ' in the e-mail step below.
        arquivo = dlg.FileName
        datainicio = combodia6.Text.Trim & "/" & Format(combomes6.SelectedIndex + 1, "0#").Trim & "/" & comboano6.Text.Trim
        datafinal = combodia7.Text.Trim & "/" & Format(combomes7.SelectedIndex + 1, "0#").Trim & "/" & comboano7.Text.Trim

        If enviaremailcontabilidade = True And arquivogerado = True Then
            Dim cabecalhoempresa As String
            ' The attachment list is passed as a ListView, and its only item is the saved file's
            ' path.
            Dim arquivos As New ListView
            arquivos.Items.Clear()
            arquivos.Items.Add(arquivo)
            cabecalhoempresa = classebuscaempresas.Retornacabecalhoempresa(empresa, tipobasedados, ConexaoClienteCrypt, False)
            cabecalhoempresa = cabecalhoempresa & vbCrLf & "Período do Arquivo"
            cabecalhoempresa = cabecalhoempresa & vbCrLf & "De: " & datainicio
            cabecalhoempresa = cabecalhoempresa & vbCrLf & "Até: " & datafinal
            ' The status bar changes only when the send function returns True. A failed send
            ' leaves no message here.
            If funcoesEnvioSMTP.EnviarEmailSMTP("ARQUIVO DE EVENTOS POR PERÍODO", cabecalhoempresa, emailcontabilidadeenvio, False, True, "", arquivos) Then
                frmtelaprincipal.StatusServidor.Text = "E-mail enviado com sucesso para contabilidade! (" & emailcontabilidade & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the summary frame and brings back the frame with the employee commands.
    ''' </summary>
    Private Sub cmdvoltaresumo_Click(sender As Object, e As EventArgs) Handles cmdvoltaresumo.Click
        frameresumotodosfuncionarios.Visible = False
        framecomandosfuncionarios.Visible = True
    End Sub

    Private Sub listahorasmarcadas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listahorasmarcadas.SelectedIndexChanged

    End Sub

    Private Sub chkexibediasfalta_CheckedChanged(sender As Object, e As EventArgs) Handles chkexibediasfalta.CheckedChanged

    End Sub

    Private Sub cmdajustadata_Click(sender As Object, e As EventArgs) Handles cmdajustadata.Click
        ' This action needs user permission 15; without it, the handler stops and shows a message.
        If verificaseusuariotempermissao(15) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If
        If listahorasmarcadas.SelectedItems.Count <= 0 Then
            frmtelaprincipal.StatusServidor.Text = "Selecione uma marcação na Lista!"
            Exit Sub
        End If
        ' The third column of the selected marking is parsed with Convert.ToDateTime, using the
        ' current culture. Text that cannot be parsed throws here, before the tools window opens.
        frmtelaprincipal.JanelaFerramentasdoPonto(txtcodfuncionario2.Text, 1, Convert.ToDateTime(listahorasmarcadas.SelectedItems(0).SubItems(2).Text))
        ' Marks that the night adjustment was started, after the tools window is opened.
        ajustenoturnoiniciado = True
    End Sub

End Class
