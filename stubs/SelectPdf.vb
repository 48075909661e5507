' Stand-in for SelectPdf (Select.HtmlToPdf), an HTML-to-PDF renderer that can't be had here. It
' renders no layout: ConvertHtmlString takes the page's text (tags stripped, one line for each
' paragraph, row, heading or line break) and the PdfDocument it returns writes a plain PDF holding
' those lines in Helvetica, wrapped to the page between the margins and spread over as many pages as
' they need. The web page size and the base URL have no use without a renderer.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace SelectPdf

    Public Enum PdfPageSize
        A4
    End Enum

    Public Enum PdfPageOrientation
        Portrait
    End Enum

    Public Class HtmlToPdfOptions
        Public Property PdfPageSize As PdfPageSize = PdfPageSize.A4
        Public Property PdfPageOrientation As PdfPageOrientation = PdfPageOrientation.Portrait
        Public Property WebPageWidth As Integer = 1024
        Public Property WebPageHeight As Integer
        ''' <summary>Margins in points (1/72 inch).</summary>
        Public Property MarginLeft As Integer
        Public Property MarginRight As Integer
        Public Property MarginTop As Integer
        Public Property MarginBottom As Integer
    End Class

    Public Class HtmlToPdf

        Public ReadOnly Property Options As New HtmlToPdfOptions

        Public Function ConvertHtmlString(html As String, baseUrl As String) As PdfDocument
            Return New PdfDocument(TextoDoHtml(html), Options)
        End Function

        ''' <summary>
        ''' The text lines of the page: head, scripts, styles and comments dropped, block ends and
        ''' line breaks made into new lines, cells kept apart by spaces, entities decoded.
        ''' </summary>
        Private Shared Function TextoDoHtml(html As String) As List(Of String)
            Dim texto As String = If(html, "")
            texto = Regex.Replace(texto, "<!--.*?-->", " ", RegexOptions.Singleline)
            texto = Regex.Replace(texto, "<(head|script|style)\b.*?</\1\s*>", " ", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            texto = Regex.Replace(texto, "\s+", " ")
            texto = Regex.Replace(texto, "<br\s*/?>|</?(p|div|tr|table|h[1-6]|li|ul|ol|title)\b[^>]*>", vbLf, RegexOptions.IgnoreCase)
            texto = Regex.Replace(texto, "</t[dh]\s*>", "   ", RegexOptions.IgnoreCase)
            texto = Regex.Replace(texto, "<[^>]*>", "")
            texto = WebUtility.HtmlDecode(texto)
            Dim linhas As New List(Of String)
            For Each linha As String In texto.Split(ControlChars.Lf)
                linha = Regex.Replace(linha.Replace(ChrW(160), " "), " {4,}", "   ").Trim()
                If linha <> "" Then linhas.Add(linha)
            Next
            Return linhas
        End Function

    End Class

    Public Class PdfDocument

        ''' <summary>
        ''' Every page is A4 portrait whatever PdfPageSize and PdfPageOrientation say, while
        ''' SelectPdf lays out pages in the size and orientation chosen.
        ''' </summary>
        Private Const LARGURA_A4 As Integer = 595
        Private Const ALTURA_A4 As Integer = 842
        Private Const CORPO As Integer = 10
        Private Const ENTRELINHA As Integer = 12
        ' Helvetica's letters average about half the font size in width; 0.55 keeps lines inside.
        Private Const LARGURA_LETRA As Double = CORPO * 0.55

        Private ReadOnly paginas As New List(Of List(Of String))
        Private ReadOnly esquerda As Integer
        Private ReadOnly topo As Integer

        Friend Sub New(linhas As List(Of String), opcoes As HtmlToPdfOptions)
            esquerda = opcoes.MarginLeft
            topo = opcoes.MarginTop
            ' With no margins, 595 / 5.5 gives 108 characters a line, and 842 \ 12 gives 70 lines
            ' a page.
            Dim porlinha As Integer = Math.Max(1, CInt(Math.Floor((LARGURA_A4 - opcoes.MarginLeft - opcoes.MarginRight) / LARGURA_LETRA)))
            Dim porpagina As Integer = Math.Max(1, (ALTURA_A4 - opcoes.MarginTop - opcoes.MarginBottom) \ ENTRELINHA)
            Dim pagina As New List(Of String)
            paginas.Add(pagina)
            For Each linha As String In linhas
                For Each pedaco As String In Quebrar(linha, porlinha)
                    If pagina.Count = porpagina Then
                        pagina = New List(Of String)
                        paginas.Add(pagina)
                    End If
                    pagina.Add(pedaco)
                Next
            Next
        End Sub

        ''' <summary>
        ''' Breaks a line at spaces into pieces of at most largura characters; a longer word is cut.
        ''' </summary>
        Private Shared Function Quebrar(linha As String, largura As Integer) As List(Of String)
            Dim pedacos As New List(Of String)
            Do While linha.Length > largura
                Dim corte As Integer = linha.LastIndexOf(" "c, largura)
                If corte <= 0 Then corte = largura
                pedacos.Add(linha.Substring(0, corte).TrimEnd())
                linha = linha.Substring(corte).TrimStart()
            Loop
            If linha <> "" Then pedacos.Add(linha)
            Return pedacos
        End Function

        Public Sub Save(arquivo As String)
            File.WriteAllBytes(arquivo, MontarPdf())
        End Sub

        ''' <summary>
        ''' Close only drops the pages; a Save after Close writes a PDF that has a page tree but no
        ''' pages.
        ''' </summary>
        Public Sub Close()
            paginas.Clear()
        End Sub

        ''' <summary>
        ''' Catalog (1), page tree (2), font (3), then each page and its content stream.
        ''' </summary>
        Private Function MontarPdf() As Byte()
            ' Characters that Windows-1252 can't hold come out as replacement characters, whereas
            ' SelectPdf embeds fonts that carry the page's own glyphs.
            Dim ansi As Encoding = Encoding.GetEncoding(1252, EncoderFallback.ReplacementFallback, DecoderFallback.ReplacementFallback)
            Dim objetos As New List(Of Byte())
            Dim filhas As New StringBuilder
            For i As Integer = 0 To paginas.Count - 1
                filhas.Append(4 + i * 2).Append(" 0 R ")
            Next
            objetos.Add(Encoding.ASCII.GetBytes("<< /Type /Catalog /Pages 2 0 R >>"))
            objetos.Add(Encoding.ASCII.GetBytes("<< /Type /Pages /Kids [" & filhas.ToString() & "] /Count " & paginas.Count & " >>"))
            objetos.Add(Encoding.ASCII.GetBytes("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"))
            For i As Integer = 0 To paginas.Count - 1
                objetos.Add(Encoding.ASCII.GetBytes("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & LARGURA_A4 & " " & ALTURA_A4 & "] " &
                                                    "/Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + i * 2) & " 0 R >>"))
                Dim conteudo As New MemoryStream
                Dim inicio As String = "BT /F1 " & CORPO & " Tf " & ENTRELINHA & " TL " & esquerda & " " & (ALTURA_A4 - topo - CORPO) & " Td" & vbLf
                conteudo.Write(Encoding.ASCII.GetBytes(inicio), 0, inicio.Length)
                For Each linha As String In paginas(i)
                    Dim literal As Byte() = ansi.GetBytes("(" & linha.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") Tj T*" & vbLf)
                    conteudo.Write(literal, 0, literal.Length)
                Next
                conteudo.Write(Encoding.ASCII.GetBytes("ET"), 0, 2)
                Dim dados As Byte() = conteudo.ToArray()
                Dim fluxo As New MemoryStream
                Dim cabeca As Byte() = Encoding.ASCII.GetBytes("<< /Length " & dados.Length & " >>" & vbLf & "stream" & vbLf)
                Dim pe As Byte() = Encoding.ASCII.GetBytes(vbLf & "endstream")
                fluxo.Write(cabeca, 0, cabeca.Length)
                fluxo.Write(dados, 0, dados.Length)
                fluxo.Write(pe, 0, pe.Length)
                objetos.Add(fluxo.ToArray())
            Next

            Dim pdf As New MemoryStream
            Dim Escrever = Sub(texto As String)
                               Dim bytes As Byte() = Encoding.ASCII.GetBytes(texto)
                               pdf.Write(bytes, 0, bytes.Length)
                           End Sub
            Escrever("%PDF-1.4" & vbLf)
            Dim posicoes As New List(Of Long)
            For i As Integer = 0 To objetos.Count - 1
                posicoes.Add(pdf.Position)
                Escrever((i + 1) & " 0 obj" & vbLf)
                pdf.Write(objetos(i), 0, objetos(i).Length)
                Escrever(vbLf & "endobj" & vbLf)
            Next
            Dim xref As Long = pdf.Position
            Escrever("xref" & vbLf & "0 " & (objetos.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each posicao As Long In posicoes
                Escrever(posicao.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            Escrever("trailer" & vbLf & "<< /Size " & (objetos.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Return pdf.ToArray()
        End Function

    End Class

End Namespace
