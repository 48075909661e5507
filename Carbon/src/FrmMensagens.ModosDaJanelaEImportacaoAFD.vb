' Switches the form between separate panels: a scheduling link shown as a QR image, the biometric
' sensor panel, and the utilities panel. From the utilities panel it refreshes the offline users
' and employee data, and it imports one or more AFD text files. Each chosen file may first be
' filtered by PIS and then by a date range, and each filter passes the next step a new file path.
' The result is loaded into the lists and saved by gravardados. The date combos used by the period
' filter are filled when the form loads.
Imports System
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports DPUruNet
Imports DPCtlUruNet
Imports NITGEN.SDK.NBioBSP
Imports System.Drawing
Imports CIDBio
Imports MySqlConnector
Imports System.Web


Partial Public Class FrmMensagens
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders the link as a QR image, hides the utility frame that lies over the QR panel and
    ''' sizes the form to the QR panel.
    ''' </summary>
    Public Sub GerarQRCODE(ByVal linkqr As String)
        Dim codeQr = Zen.Barcode.BarcodeDrawFactory.CodeQr
        PICQR.Image = codeQr.Draw(linkqr, 50)
        Me.Text = "QR CODE AGENDAMENTO"
        Linkqrcode.Text = linkqr
        FrameUtilitarios.Visible = False
        Me.Width = FrameQRCODE.Width
        Me.Height = FrameQRCODE.Height
        Me.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Process.Start passes the link text to the shell, which opens it with the default handler for
    ''' that kind of address.
    ''' </summary>
    Private Sub Linkqrcode_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Linkqrcode.LinkClicked
        Process.Start(Linkqrcode.Text)
    End Sub

    ''' <summary>
    ''' The period combos are filled here so the AFD date filter has its choices before the user
    ''' opens a file.
    ''' </summary>
    Private Sub FrmMensagens_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregacombosperiodo()
    End Sub
    ''' <summary>
    ''' Hides the loading indicator, the tabs and the utilities frame so that only the sensor frame
    ''' is left on show.
    ''' </summary>
    Public Sub DetectarSensorBiometrico()
        CarbonCarregando1.Visible = False
        TabUtilitarios.Visible = False
        FrameUtilitarios.Visible = False
        FrameSensor.Visible = True

    End Sub
    Public Sub JanelaUtilitarios()
        FrameUtilitarios.Visible = True
    End Sub

    ''' <summary>
    ''' The frame stays disabled for the whole refresh, so the button can't start a second run. The
    ''' employee load runs whether or not the user update succeeded, and each status message appears
    ''' only when its own step succeeds.
    ''' </summary>
    Private Sub cmdatualizaoffline_Click(sender As Object, e As EventArgs) Handles cmdatualizaoffline.Click
        FrameUtilitarios.Enabled = False
        If FuncoesGerais.AtualizarUsuariosOffline Then
            frmtelaprincipal.StatusServidor.Text = "Usuários Atualizados... Atualizando Funcionários Aguarde.."
        End If
        ' Lets the status text repaint before the longer employee load starts.
        FuncoesGerais.DoEvents()
        If FuncoesGerais.CarregaDadosFuncionariosOffline(ConexaoClienteCNPJ, CarbonCarregando1, Me.Height, Me.Width) Then
            frmtelaprincipal.StatusServidor.Text = "Atualização da Base Offline Concluída com sucesso!"
        End If
        FrameUtilitarios.Enabled = True
        CarbonCarregando1.Visible = False
    End Sub


    Private Sub CmdimportaAFD_Click(sender As Object, e As EventArgs) Handles Cmdselecioneafd.Click
        Dim ofd As New OpenFileDialog()
        Dim arquivoorignal As String
        ofd.Multiselect = True
        ofd.Filter = "Arquivos Tipo Texto|*.txt;*.dat|afd|*.afd|Todos os Arquivos|*.*"
        ofd.Title = "Selecionar Arquivo Fonte de Dados (AFD)"
        If ofd.ShowDialog() = DialogResult.OK Then
            ' The flag is cleared once per selection, before any file is processed.
            gravacaocancelada = False
            Dim dtinicio As String
            Dim dtfinal As String
            If chkselecionaperiodo.Checked Then
                ' Builds the date as day/month/year, taking the month from the list position.
                ' SelectedIndex 2 gives "03". With no month selected, the index -1 gives "00",
                ' which fails IsDate and raises the message below.
                dtinicio = combodia.Text.Trim & "/" + Format(combomes.SelectedIndex + 1, "0#").Trim + "/" + comboano.Text.Trim
                dtfinal = combodia1.Text.Trim & "/" + Format(combomes1.SelectedIndex + 1, "0#").Trim + "/" + comboano1.Text.Trim
                If Not IsDate(dtinicio) Then
                    MsgBox("Data inicial inválida", MsgBoxStyle.Exclamation, nomeaplicativo)
                    combodia.Focus()
                    Exit Sub
                End If

                If Not IsDate(dtfinal) Then
                    MsgBox("Data final inválida", MsgBoxStyle.Exclamation, nomeaplicativo)
                    combodia1.Focus()
                    Exit Sub
                End If
                ' Both strings already passed IsDate, so CDate here only checks that the range is
                ' in order.
                If CDate(dtinicio) > CDate(dtfinal) Then
                    MsgBox("Data inicial Superior a Data Final!" & vbCr & "Ajuste Por Favor!", MsgBoxStyle.Exclamation, nomeaplicativo)
                    combodia.Focus()
                    Exit Sub
                End If
            End If

            ' An error on one file is reported and the loop goes on to the next. Each file gets the
            ' filters on its own.
            For Each arquivo In ofd.FileNames
                Try
                    arquivoorignal = arquivo
                    ' The PIS filter runs only when the box is ticked and the field is not blank.
                    ' Its output path then feeds the period filter.
                    If chkselecionapis.Checked And txtpis.Text.Trim <> "" Then
                        arquivoorignal = modificaarquivoselecionandopis(arquivoorignal, txtpis.Text)
                    End If
                    If chkselecionaperiodo.Checked Then
                        arquivoorignal = modificaarquivoselecionandoperiodo(arquivoorignal, CDate(dtinicio), CDate(dtfinal))
                    End If
                    ' The period filter always writes to the same afdtmp.txt, so each file is
                    ' imported before the next file's filtering overwrites it.
                    If importaarquivofontededados(arquivoorignal) Then
                        resultados.Visible = True
                        frameinicial.Visible = False
                    End If
                Catch ex As Exception
                    MessageBox.Show("Erro ao Importar Arquivos " & ex.Message)
                    Continue For
                End Try

            Next
        End If
    End Sub


    ''' <summary>
    ''' Keeps lines whose characters 11 to 18, read as DDMMYYYY and rebuilt as DD/MM/YYYY, give a
    ''' date inside the inclusive range. Lines with no valid date there are dropped. The kept lines
    ''' go to afdtmp.txt under App_Path, replacing any earlier content, and that path is returned.
    ''' </summary>
    Private Function modificaarquivoselecionandoperiodo(nomearquivo As String, datainicio As Date, datafim As Date) As String
        Dim re As New Regex("\r\n")
        Dim mysr As StreamReader
        Dim tempod As String
        Dim varaux As String
        varaux = String.Empty
        Dim ci As New System.Globalization.CultureInfo("pt-BR")
        ' The file is read with the pt-BR ANSI code page, so its accented characters decode
        ' through that page.
        mysr = New StreamReader(nomearquivo, System.Text.Encoding.GetEncoding((ci.TextInfo.ANSICodePage)))

        tempod = "0"
        Dim pathtemp As String
        While mysr.EndOfStream = False
            tempod = mysr.ReadLine()
            Dim dia As String
            dia = Mid(tempod, 11, 8)
            dia = Mid(dia, 1, 2) + "/" + Mid(dia, 3, 2) + "/" + Mid(dia, 5, 4)
            If IsDate(dia) Then
                If CDate(dia) >= datainicio And CDate(dia) <= datafim Then
                    ' Each kept line gets CRLF, whatever line ending it had in the source.
                    varaux = varaux & tempod & vbCrLf
                End If

            End If

        End While
        mysr.Close()
        pathtemp = App_Path() & "\afdtmp.txt"
        ' StreamWriter with only a path writes UTF-8, not the ANSI page used for reading.
        Dim sw As New StreamWriter(pathtemp)
        sw.Write(varaux)
        sw.Close()
        Return pathtemp
    End Function
    ''' <summary>
    ''' Fills six sets of day, month and year combos. Month and day lists are filled only when they
    ''' hold fewer than 10 and 28 items, so a repeated call leaves already filled lists alone. Every
    ''' year combo is passed on each call.
    ''' </summary>
    Public Sub carregacombosperiodo()
        preenchecomboano(comboano)
        If combomes.Items.Count < 10 Then
            preenchecombomes(combomes)
        End If
        If combodia.Items.Count < 28 Then
            preenchecombodia(combodia)
        End If
        preenchecomboano(comboano1)
        If combomes1.Items.Count < 10 Then
            preenchecombomes(combomes1)
        End If
        If combodia1.Items.Count < 28 Then
            preenchecombodia(combodia1)
        End If
        preenchecomboano(comboano2)
        If combomes2.Items.Count < 10 Then
            preenchecombomes(combomes2)
        End If
        If Combodia2.Items.Count < 28 Then
            preenchecombodia(Combodia2)
        End If
        preenchecomboano(comboano3)
        If combomes3.Items.Count < 10 Then
            preenchecombomes(combomes3)
        End If
        If combodia3.Items.Count < 28 Then
            preenchecombodia(combodia3)
        End If
        preenchecomboano(comboano4)
        If combomes4.Items.Count < 10 Then
            preenchecombomes(combomes4)
        End If
        If combodia4.Items.Count < 28 Then
            preenchecombodia(combodia4)
        End If
        preenchecomboano(comboano5)
        If combomes5.Items.Count < 10 Then
            preenchecombomes(combomes5)
        End If
        If combodia5.Items.Count < 28 Then
            preenchecombodia(combodia5)
        End If
    End Sub
    ''' <summary>
    ''' Returns False only when the file is missing. It returns True whenever the file exists, even
    ''' if Carregalistaarquivoafd fails. In that case the start frame comes back and the results are
    ''' hidden, and nothing is saved.
    ''' </summary>
    Public Function importaarquivofontededados(caminhoarquivo As String) As Boolean

        If FuncoesGerais.ArquivoExiste(caminhoarquivo) = False Then
            MsgBox("Arquivo não encontrado!" & vbCr & "Caminho:" & caminhoarquivo, MsgBoxStyle.Information, nomeaplicativo)
            Return False
        Else
            frameinicial.Visible = False
            ' The lists and the tree are cleared so the previous file's lines don't mix with this
            ' one.
            listalida.Items.Clear()
            listatratada.Items.Clear()
            resultados.Nodes.Clear()
            ' The path is kept in form-level caminhoafd before loading and saving begin.
            caminhoafd = caminhoarquivo


            If Carregalistaarquivoafd(caminhoarquivo) Then
                gravardados()
            Else
                frameinicial.Visible = True
                resultados.Visible = False
            End If

            Return True
        End If

    End Function

End Class
