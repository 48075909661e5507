' Converts an HTML string into an A4 portrait PDF file with SelectPdf and reports the outcome as a
' Boolean. Imprimeboletotela wraps CriarPDF_deHTML and updates the status label on success. The
' class sets that label itself when conversion fails.
Imports SelectPdf

Module funcoespdf
    Function Imprimeboletotela(codigohtml As String, arquivoboleto As String,
                               caminhopdf As String) As Boolean


        Dim testeconversao As New convert_html_code_to_pdf
        ' arquivoboleto is passed on as the base URL that SelectPdf uses to resolve relative links
        ' and images in the HTML.
        If testeconversao.CriarPDF_deHTML(codigohtml, arquivoboleto, caminhopdf) Then
            FrmTelaPrincipal.StatusServidor.Text = "PDF Gerado com Sucesso!"
            Return True
        Else
            Return False
        End If

    End Function

End Module

Public Class convert_html_code_to_pdf


    Public Function CriarPDF_deHTML(codigohtml As String, caminhourl As String, caminhopdf As String) As Boolean

        Try
            Dim htmlToConvert As String
            Dim baseURL As String
            Dim strPageSize As String
            Dim strPdfOrientation As String
            Dim WebPageWidth As Integer
            Dim WebPageHeight As Integer

            ' read parameters
            htmlToConvert = codigohtml
            baseURL = caminhourl

            strPageSize = "A4"

            ' Enum.Parse with ignoreCase turns the name into the PdfPageSize value. An unknown
            ' name throws and is caught by the outer Catch.
            Dim pageSize As PdfPageSize = DirectCast([Enum].Parse(GetType(PdfPageSize), strPageSize, True), PdfPageSize)


            strPdfOrientation = "Portrait"

            Dim pdfOrientation As PdfPageOrientation = DirectCast([Enum].Parse(GetType(PdfPageOrientation), strPdfOrientation, True), PdfPageOrientation)

            WebPageWidth = 1024
            Try
                WebPageWidth = Convert.ToInt32(1024)
            Catch
            End Try


            WebPageHeight = 0

            ' instantiate a html to pdf converter object
            Dim converter As New HtmlToPdf()

            ' set converter options
            converter.Options.PdfPageSize = pageSize
            converter.Options.PdfPageOrientation = pdfOrientation
            ' The HTML is laid out as if in a 1024-pixel-wide browser window, then scaled to fit
            ' the page.
            converter.Options.WebPageWidth = WebPageWidth
            converter.Options.WebPageHeight = WebPageHeight


            converter.Options.MarginBottom = 50
            converter.Options.MarginLeft = 50
            converter.Options.MarginTop = 50
            converter.Options.MarginRight = 50


            ' create a new pdf document converting the html string
            Dim doc As PdfDocument = converter.ConvertHtmlString(htmlToConvert, baseURL)

            ' Finally closes the document even if Save throws. That exception still reaches the
            ' outer Catch, which returns False.
            Try
                ' save pdf document
                doc.Save(caminhopdf)
            Finally
                ' close pdf document
                doc.Close()
            End Try
            Return True

        Catch ex2 As Exception
            ' Any failure in parsing, conversion or saving ends here: the method returns False and
            ' shows the error in the status label.
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Gerar PDF... " & Err.Description
            Return False

        End Try


    End Function

End Class
