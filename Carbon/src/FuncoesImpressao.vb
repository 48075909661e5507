' Draws one page of the daily appointments report from a ListView onto a print page, and is meant
' to be called once per PrintPage event. The module fields posicao and paginaAtual carry the next
' row and the page number from one call to the next. Each page gets an optional logo, the company
' header, a title, the date, a column heading, as many rows as fit above the bottom margin, a
' border and a footer. After the last row, both fields are reset so that the next print job starts
' from the first row on page 1.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Module FuncoesImpressao

    Private configuracoes As New zalratec.Dadosconfiguracoes
    ''' <summary>
    ''' Index of the first ListView row the next page will draw. It must be 0 when a print job
    ''' starts, and the method resets it after the last page.
    ''' </summary>
    Public posicao As Integer = 0
    ''' <summary>
    ''' Page number printed in the footer. It is incremented for each continued page and reset to 1
    ''' when the report ends.
    ''' </summary>
    Public paginaAtual As Integer = 1
    Dim classebuscafotos As New zalratec.DadosFotos()
    Dim classebuscaempresas As New zalratec.Dadosempresas()

    Public Sub RelatorioAgendamentos(listahorarios As ListView, Relatorio As PrintPageEventArgs)

        Dim Lado_Esquerdo As Single = Relatorio.MarginBounds.Left
        Dim Lado_Superior As Single = Relatorio.MarginBounds.Top
        Dim Lado_Direito As Single = Relatorio.MarginBounds.Right
        Dim Lado_Inferior As Single = Relatorio.MarginBounds.Bottom
        Dim Fonte10, FonteDef, Fonte12, Font14, Font16, Font14b, Font10b, Font8, Font12m, Font12mb, Font10m As Font
        Dim Caneta As Pen = Pens.Black

        Dim listavendas As New ListViewItem()
        ' The row at posicao must exist: an empty list makes this index throw
        ' ArgumentOutOfRangeException before anything is drawn.
        listavendas = listahorarios.Items(posicao)

        Dim texto, documento As String
        Dim espacamentohg As Integer
        Dim imprimirdata As Boolean

        Dim Quantidade_Itens As Integer = listahorarios.Items.Count

        texto = listavendas.Text
        documento = listavendas.SubItems(1).Text
        ' Option "10" decides whether the logo is loaded, and option "09" decides whether the page
        ' number is printed.
        Dim imprimirdados As Boolean = configuracoes.Retorna_opcao_padrao("10", App_Path)
        imprimirdata = configuracoes.Retorna_opcao_padrao("09", App_Path)
        Fonte10 = New Font("Verdana", 15, FontStyle.Bold)
        FonteDef = New Font("Verdana", 8)
        Fonte12 = New Font("Verdana", 10)
        Font14 = New Font("Verdana", 10)
        Font16 = New Font("Verdana", 10)
        Font14b = New Font("Verdana", 10, FontStyle.Bold)
        Font10b = New Font("Verdana", 8, FontStyle.Bold)
        Font8 = New Font("Verdana", 6)
        Font12m = New Font("Courier New", 8)
        Font12mb = New Font("Courier New", 8, FontStyle.Bold)
        Font10m = New Font("Courier New", 6)
        Dim linhasPorPagina As Single = Relatorio.MarginBounds.Height / Fonte12.GetHeight(Relatorio.Graphics)

        FrmTelaPrincipal.StatusServidor.Text = "Emitindo Relatório..."
        If imprimirdados Then
            FrmTelaPrincipal.StatusServidor.Text = "Carregando Logomarca..."
            FuncoesGerais.DoEvents()
            Dim pb As New PictureBox()
            Dim bufferarray As Byte()
            ' The logo is company 1's photo (type 3), as the company register saves it.
            bufferarray = New zalratec.DadosFotos().RetornaFotoServidorAsByte("1", 3, tipobasedados, ConexaoClienteCrypt)
            If Not IsNothing(bufferarray) Then
                If bufferarray.Length > 0 Then
                    Dim imageUrl As String
                    ' The bytes are turned into Base64 only so that Base64ToImage can decode them
                    ' back into an image.
                    imageUrl = Convert.ToBase64String(bufferarray,
                                  0,
                                  bufferarray.Length)
                    pb.Image = FuncoesGerais.Base64ToImage(imageUrl)
                    ' Drawn at the right of the company header, above the rule at 160.
                    Relatorio.Graphics.DrawImage(pb.Image, Lado_Direito - 70, 60, 50, 50)
                End If
            End If
        End If

        Dim tipoempresa As String = "1"
        tipoempresa = "1"
        If tipoempresa = "0" Or tipoempresa = "" Then
            tipoempresa = "1"
        End If

        ' The top rule sits at the absolute y = 50, not at the top margin, and the side borders
        ' drawn later start at this same 50.
        Relatorio.Graphics.DrawLine(Caneta, Lado_Esquerdo, 50, Lado_Direito, 50)
        Relatorio.Graphics.DrawString(classebuscaempresas.Retornacabecalhoempresa(tipoempresa, tipobasedados, ConexaoClienteCrypt, configuracoes.Retorna_opcao_padrao("80", App_Path)), FonteDef, Brushes.Black,
                                         Lado_Esquerdo, 60, New StringFormat)
        ' Layout trace: rule at 160, title, rule at 185, date at 190, rule at 205, column heading
        ' at 208, rule at 223, and the first row at 233.
        espacamentohg = 160
        Relatorio.Graphics.DrawLine(Caneta, Lado_Esquerdo, espacamentohg, Lado_Direito, espacamentohg)
        Relatorio.Graphics.DrawString("AGENDAMENTOS DO DIA", Fonte10, Brushes.Blue, Lado_Esquerdo + 100, espacamentohg, New StringFormat)
        espacamentohg = espacamentohg + 25
        Relatorio.Graphics.DrawLine(Caneta, Lado_Esquerdo, espacamentohg, Lado_Direito, espacamentohg)

        espacamentohg = espacamentohg + 5
        Relatorio.Graphics.DrawString("Data: " & Now.ToLongDateString, Fonte12, Brushes.Blue, Lado_Esquerdo, espacamentohg, New StringFormat)
        espacamentohg = espacamentohg + 15
        Relatorio.Graphics.DrawLine(Caneta, Lado_Esquerdo, espacamentohg, Lado_Direito, espacamentohg)
        espacamentohg = espacamentohg + 3
        Relatorio.Graphics.DrawString("CLIENTE                          SERVIÇO             HORÁRIO INíCIO    HORÁRIO FIM  ", Font12m, Brushes.Black, Lado_Esquerdo, espacamentohg, New StringFormat)
        espacamentohg = espacamentohg + 15
        Relatorio.Graphics.DrawLine(Caneta, Lado_Esquerdo, espacamentohg, Lado_Direito, espacamentohg)
        espacamentohg = espacamentohg + 10
        Dim listaagendamentos As String = ""
        ' Keeps the row count unless the loop stops early, so a page that holds every remaining
        ' row ends the report.
        Dim proximaPosicao As Integer = Quantidade_Itens
        For x = posicao To Quantidade_Itens - 1
            ' The x > posicao test forces at least one row onto each page, so a row that cannot
            ' fit still advances posicao and printing cannot repeat the same page forever.
            If x > posicao AndAlso espacamentohg + Font12m.GetHeight(Relatorio.Graphics) > Lado_Inferior Then
                proximaPosicao = x
                Exit For
            End If
            Dim listavendas2 As New ListViewItem()
            listavendas2 = listahorarios.Items(x)
            ' Client name, service code and start time, each cut and padded to its heading's width.
            listaagendamentos = Mid(listavendas2.SubItems(4).Text, 1, 32).PadRight(33) & Mid(listavendas2.SubItems(8).Text, 1, 19).PadRight(20) & listavendas2.SubItems(2).Text
            Dim valorcor As String = listavendas2.SubItems(1).Text
            Dim cor2 As Brush = Brushes.Black
            ' Rows whose subitem 1 is empty, "0000" or "XXXX" are printed in red.
            If valorcor = "" Or valorcor = "0000" Or valorcor = "XXXX" Then
                cor2 = Brushes.Red
            Else
                cor2 = Brushes.Black
            End If
            Relatorio.Graphics.DrawString(listaagendamentos, Font12m, cor2, Lado_Esquerdo, espacamentohg, New StringFormat)
            ' Rows advance a fixed 10 units, while the fit test above uses the font's real height.
            espacamentohg = espacamentohg + 10
        Next
        espacamentohg = espacamentohg + 40
        ' Short rule under the last row, inset 140 units from each side.
        Relatorio.Graphics.DrawLine(Caneta, Lado_Esquerdo + 140, espacamentohg, Lado_Direito - 140, espacamentohg)
        espacamentohg = espacamentohg + 10
        ' The frame is drawn down to the bottom margin however few rows the page holds.
        Relatorio.Graphics.DrawLine(Caneta, Lado_Esquerdo, 50, Lado_Esquerdo, Lado_Inferior)
        Relatorio.Graphics.DrawLine(Caneta, Lado_Direito, 50, Lado_Direito, Lado_Inferior)
        Relatorio.Graphics.DrawLine(Caneta, Lado_Esquerdo, Lado_Inferior, Lado_Direito, Lado_Inferior)

        ' The footer starts at the bottom margin, so it prints below the frame, inside the margin
        ' area.
        Relatorio.Graphics.DrawString(Now & " - " & "Aplicativo: " & FuncoesGerais.nomeaplicativo & " v." & Application.ProductVersion & " - " & "www.sistema.example", FonteDef, Brushes.Black,
                                         Lado_Esquerdo, Lado_Inferior, New StringFormat)
        If imprimirdata Then
            Relatorio.Graphics.DrawString("Pág. " & paginaAtual.ToString, FonteDef, Brushes.Black, Lado_Direito - 50, Lado_Inferior, New StringFormat)
        End If

        espacamentohg = espacamentohg + 40
        ' The handler continues from the first row that did not fit on this page and sets
        ' HasMorePages to False once every row has been drawn.
        posicao = proximaPosicao

        ' HasMorePages = True makes the PrintDocument raise PrintPage again, which calls this
        ' method with the updated posicao.
        If posicao >= Quantidade_Itens Then
            Relatorio.HasMorePages = False
            posicao = 0
            paginaAtual = 1
            FrmTelaPrincipal.StatusServidor.Text = "Relatório Gerado com Sucesso!"
        Else
            paginaAtual = paginaAtual + 1
            Relatorio.HasMorePages = True
        End If
        ' The fonts are created on every page and disposed here. Pens.Black and the Brushes are
        ' shared system objects and are left alone.
        Fonte10.Dispose() : FonteDef.Dispose() : Fonte12.Dispose() : Font14.Dispose() : Font16.Dispose() : Font14b.Dispose() : Font10b.Dispose() : Font8.Dispose() : Font12m.Dispose() : Font12mb.Dispose() : Font10m.Dispose()

    End Sub

End Module
