''' <summary>
''' Shows a report's text in a print preview and lets the user zoom, print, save, e-mail or edit it.
''' Printing takes one of two paths, chosen by impressaomodosimples. When it is False, the preview
''' control's document is printed or previewed with a temporary StandardPrintController; otherwise
''' PrintDocument1 goes through PrintDialog1 and PrintPreviewDialog1. PrintDocument1 splits the text
''' of txtrelatorio into pages: BeginPrint resets the checkPrint offset, QueryPageSettings sets the
''' orientation, and each PrintPage call draws what fits and advances the offset. The zoom buttons
''' also set txtrelatorio's font, which PrintPage draws with, so zooming changes how much text fits
''' on each printed page.
''' </summary>
Public Class frmfolhaderelatorio
    ''' <summary>
    ''' Character offset into txtrelatorio.Text where the next printed page starts; BeginPrint sets
    ''' it to 0 and PrintPage advances it.
    ''' </summary>
    Dim checkPrint As Integer
    Dim paginaAtual As Integer = 1
    ''' <summary>
    ''' Point size of the Courier New font on txtrelatorio; the zoom buttons change it one point at
    ''' a time, and cmdnavega1 keeps it at 1 or more.
    ''' </summary>
    Dim tamanhofonterelatorio As Integer = 2
    ''' <summary>
    ''' Read by QueryPageSettings for each page; with its starting value of True, every page prints
    ''' landscape.
    ''' </summary>
    Dim orientacaopaginadeitada As Boolean = True

    Private Sub cmdsair_Click(sender As Object, e As EventArgs) Handles cmdsair.Click
        Me.Close()
    End Sub
    Private Sub cmdnavega0_Click(sender As Object, e As EventArgs) Handles cmdnavega0.Click
        ' Zooming in raises both the preview zoom and the font size by one, with no upper limit,
        ' so each printed page also fits fewer characters.
        PrintPreviewControl1.Zoom = PrintPreviewControl1.Zoom + 1

        tamanhofonterelatorio = tamanhofonterelatorio + 1
        txtrelatorio.Font = New Font("Courier New", tamanhofonterelatorio)
    End Sub
    Private Sub cmdnavega1_Click(sender As Object, e As EventArgs) Handles cmdnavega1.Click
        ' The font shrinks only while it is below 4 points, and never below 1: from 3 it goes to
        ' 2, from 1 it goes to 0 and is set back to 1, and from 5 or more it stays as it is.
        If tamanhofonterelatorio < 4 Then
            tamanhofonterelatorio = tamanhofonterelatorio - 1
        End If
        If tamanhofonterelatorio <= 0 Then
            tamanhofonterelatorio = 1
        End If

        txtrelatorio.Font = New Font("Courier New", tamanhofonterelatorio)

        ' A zoom of 1 or more drops by one; below 1 the zoom is left alone and six more page
        ' columns are shown instead.
        If PrintPreviewControl1.Zoom >= 1 Then
            PrintPreviewControl1.Zoom = PrintPreviewControl1.Zoom - 1
        Else
            PrintPreviewControl1.Columns = PrintPreviewControl1.Columns + 6

            If PrintPreviewControl1.Zoom > 1 Then
                PrintPreviewControl1.Zoom = PrintPreviewControl1.Zoom - 1
            End If
        End If
    End Sub
    Private Sub cmdimprimir_Click(sender As Object, e As EventArgs) Handles cmdimprimir.Click
        ' The toolbar is turned off while printing, so a second click cannot start another job
        ' before this one returns.
        Me.BarraFerramentas.Enabled = False

        If impressaomodosimples = False Then
            With PrintDialog1
                .Document = PrintPreviewControl1.Document
                .AllowSelection = True
                .AllowSomePages = True

                If (.ShowDialog = DialogResult.OK) Then
                    ' Mono's preview leaves its own print controller on the document: the print
                    ' goes through a standard one, and the preview gets its own back.
                    Dim controlepreview = PrintPreviewControl1.Document.PrintController
                    PrintPreviewControl1.Document.PrintController = New Printing.StandardPrintController()
                    PrintPreviewControl1.Document.Print()
                    PrintPreviewControl1.Document.PrintController = controlepreview
                End If
            End With
        Else
            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The margins are set to zero only when Retorna_opcao_padrao returns True for
                ' option "38"; otherwise PrintDocument1 keeps its default margins.
                If FuncoesGerais.Configuracoes.Retorna_opcao_padrao("38", FuncoesGerais.App_Path) Then
                    Dim margin As System.Drawing.Printing.Margins = New Drawing.Printing.Margins(0, 0, 0, 0)
                    PrintDocument1.DefaultPageSettings.Margins = margin
                End If
                ' PrintDocument1 then raises BeginPrint, QueryPageSettings and PrintPage until a
                ' page sets HasMorePages to False.
                PrintDocument1.Print()
            End If
        End If

        Me.BarraFerramentas.Enabled = True
    End Sub
    Private Sub cmdvisualizar_Click(sender As Object, e As EventArgs) Handles cmdvisualizar.Click
        If impressaomodosimples = False Then
            Dim impressao As New PrintPreviewDialog

            Try
                ' The preview window takes the size of this form.
                impressao.Width = Me.Width
                impressao.Height = Me.Height

                impressao.Document = PrintPreviewControl1.Document

                ' As in cmdimprimir: a standard print controller while the dialog is open, so its
                ' preview renders into its own; the sheet's preview gets its own back.
                Dim controlepreview = impressao.Document.PrintController
                impressao.Document.PrintController = New Printing.StandardPrintController()
                If (impressao.ShowDialog = DialogResult.OK) Then
                    ' Closing the preview with OK prints the preview control's document once more.
                    PrintPreviewControl1.Document.Print()
                End If
                impressao.Document.PrintController = controlepreview
            Catch ex As Exception
                MessageBox.Show("Erro ao Visuallizar Impressão!", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            ' In the other mode, PrintPreviewDialog1 is shown with no settings changed here.
            PrintPreviewDialog1.ShowDialog()
        End If

    End Sub
    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        Try
            ' While the preview is showing, the report is printed to a file; otherwise the user is
            ' only asked for a file name for an RTF copy.
            If PrintPreviewControl1.Visible = True Then
                With salvaarquivo
                    .Title = "Salvando Relatório MelviVex"
                    .InitialDirectory = FuncoesGerais.App_Path()
                    .FileName = "RelatCarbon.pdf"
                    .Filter = "Arquivos PDF (*.pdf)|*.pdf"
                    ' Cancelling the dialog cancels the save.
                    If .ShowDialog() <> DialogResult.OK Then Exit Sub
                End With
                Dim Diretorio As String
                Diretorio = salvaarquivo.FileName
                ' A blank file name stops the save too.
                If Trim(Diretorio) = "" Then
                    MsgBox("Não foi especificado o nome do arquivo. Operação Cancelada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, nomeaplicativo)
                    Exit Sub
                End If
                'modifica as propriedades do objeto para salvar em arquivo
                With Me.PrintDialog1

                    ' paginaAtual starts again at 1 for this print.
                    paginaAtual = 1
                    .Document = Me.PrintPreviewControl1.Document
                    .Document.DocumentName = "Relatórios MelviVex"
                    ' With PrintToFile set, the job's output goes to the path in PrintFileName
                    ' instead of to the printer.
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.PrintFileName = Diretorio
                    .AllowSelection = True
                    .AllowSomePages = True


                    ' As in cmdimprimir: a standard print controller, and the preview's back after.
                    Dim controlepreview = .Document.PrintController
                    .Document.PrintController = New Printing.StandardPrintController()
                    .Document.Print()
                    .Document.PrintController = controlepreview
                    ' Later prints go to the printer again.
                    .PrinterSettings.PrintToFile = False

                End With

            Else

                'permitir salvar o arquivo rtf
                With salvaarquivo
                    .Title = "Salvando Relatório MelviVex"
                    .InitialDirectory = FuncoesGerais.App_Path()
                    .FileName = "Relat.rtf"
                    .Filter = "Arquivos Tipo RichText (*.rtf)|*.rtf"
                    .ShowDialog()
                End With
                If Trim(salvaarquivo.FileName) = "" Then
                    MsgBox("Não foi especificado o nome do arquivo. Operação Cancelada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, nomeaplicativo)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Err.Description holds the message of the caught exception, so the user sees why the
            ' save failed.
            MsgBox("Erro ao Salvar Arquivo!" & Chr(13) & Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, nomeaplicativo)
        End Try
    End Sub

    ''' <summary>
    ''' Each print job starts from the first character, so a second print or preview does not pick
    ''' up where the previous one stopped.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        checkPrint = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The text from checkPrint on is drawn within the margins, and checkPrint moves past the
        ' characters that fit on this page.
        Dim caracterespagina, linhaspagina As Integer
        ' MeasureString puts into caracterespagina how many characters of the remaining text fit
        ' in the margin box with this font; DrawString uses the same box, font and format, so the
        ' drawn text matches that count.
        e.Graphics.MeasureString(txtrelatorio.Text.Substring(checkPrint), txtrelatorio.Font, e.MarginBounds.Size, StringFormat.GenericTypographic, caracterespagina, linhaspagina)
        e.Graphics.DrawString(txtrelatorio.Text.Substring(checkPrint), txtrelatorio.Font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
        ' For example, with 5000 characters and 1800 fitting on page one, checkPrint becomes 1800,
        ' which is below 5000, so another page follows; printing ends when the offset reaches
        ' TextLength.
        checkPrint = checkPrint + caracterespagina
        If (checkPrint < txtrelatorio.TextLength) Then
            e.HasMorePages = True

        Else
            e.HasMorePages = False
        End If

    End Sub
    Private Sub txtrelatorio_TextChanged(sender As Object, e As EventArgs) Handles txtrelatorio.TextChanged
    End Sub
    Private Sub cmdeditar_Click(sender As Object, e As EventArgs) Handles cmdeditar.Click
        ' Unlocking the text means edits show up in later prints and saves, since both read
        ' txtrelatorio.Text.
        txtrelatorio.ReadOnly = False
    End Sub
    Private Sub cmdenviaemail_Click(sender As Object, e As EventArgs) Handles cmdenviaemail.Click
        Dim destino As String
        destino = InputBox("Digite o E-mail de Destino:", nomeaplicativo)
        ' A blank address sends nothing; InputBox also returns an empty string when the user
        ' cancels.
        If destino.Trim = "" Then

        Else
            ' The label text is passed as the first argument and the report text as the second,
            ' with the typed address as the destination.
            EnviarEmailSMTP(lblinforelatorios0.Text, Me.txtrelatorio.Text, destino, False, True, False, Nothing)

        End If
    End Sub
    Private Sub PrintPreviewControl1_Click(sender As Object, e As EventArgs) Handles PrintPreviewControl1.Click
    End Sub

    Private Sub PrintDocument1_QueryPageSettings(sender As Object, e As Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        ' Runs before each page is printed, so the orientation is set page by page from the field.
        If orientacaopaginadeitada = True Then
            e.PageSettings.Landscape = True
        Else
            e.PageSettings.Landscape = False
        End If
    End Sub

    Private Sub cmdabrir_Click(sender As Object, e As EventArgs) Handles cmdabrir.Click

        ' Shows a file dialog in the application folder, filtered to RTF, Word or all files; the
        ' chosen name stays in abrearquivo and is not read in this method.
        With abrearquivo
            .FileName = "*.rtf"
            .Title = "Selecione Contrato"
            .Filter = "Arquivos RichText (*.rtf)|*.rtf|Arquivos do Word (*.doc)|*.doc|Todos os Arquivos (*.*)|*.*"
            .FileName = "*.rtf"
            .InitialDirectory = FuncoesGerais.App_Path()
            .ShowDialog()
        End With


    End Sub

    Private Sub frmfolhaderelatorio_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub lblinforelatorios0_Click(sender As Object, e As EventArgs) Handles lblinforelatorios0.Click

    End Sub
End Class
