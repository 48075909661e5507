' Manages a workload's monthly schedules and the screens around it: saving or deleting one month,
' deleting the workload with all its months, a wizard that fills months by alternating two shift
' codes, and copying the months of another workload. The shared array dadosdias holds one shift
' code per day (indexes 1 to 31), with "XXXX" marking a day that has no shift, and every save
' copies it into the 31 day fields of a Dadoscargapormes.cargapormesObj. A data call counts as a
' success when it returns a numeric string; any other text is shown to the user as the error.
' After a save, the cached listaescalapormes is fetched again for the workload code held in
' lblcodigo. The remaining handlers switch frames, set weekday shift slots, list vacations and
' holidays, and pick shifts from lists.
Imports System.Globalization
Imports Pabo.Calendar
Imports CarbonFind
Imports zalratec
Partial Public Class FrmCadCargaHoraria
    Inherits Form

    ''' <summary>
    ''' Saves the month currently held in dadosdias for the workload in lblcodigo. A tipo of 0
    ''' updates the existing record and any other value inserts a new one; either way a numeric
    ''' result reloads listaescalapormes, and other text goes to the main window's status bar.
    ''' </summary>
    Private Sub Gravarcargaporme(ByVal tipo As Integer, ByVal mes As String, ByVal ano As String)
        Dim MinhaClasseDadosCargaPorMes As New Dadoscargapormes
        Dim mynewCargapormes As New Dadoscargapormes.cargapormesObj
        ' Empty days get the "XXXX" placeholder so that every day field is filled; this also
        ' changes the shared array in place, so later readers of dadosdias see the placeholders
        ' too.
        For X = 1 To 31
            If dadosdias(X) = vbNullString Then
                dadosdias(X) = "XXXX"
            End If
        Next
        mynewCargapormes.d01 = dadosdias(1)
        mynewCargapormes.d02 = dadosdias(2)
        mynewCargapormes.d03 = dadosdias(3)
        mynewCargapormes.d04 = dadosdias(4)
        mynewCargapormes.d05 = dadosdias(5)
        mynewCargapormes.d06 = dadosdias(6)
        mynewCargapormes.d07 = dadosdias(7)
        mynewCargapormes.d08 = dadosdias(8)
        mynewCargapormes.d09 = dadosdias(9)
        mynewCargapormes.d10 = dadosdias(10)
        mynewCargapormes.d11 = dadosdias(11)
        mynewCargapormes.d12 = dadosdias(12)
        mynewCargapormes.d13 = dadosdias(13)
        mynewCargapormes.d14 = dadosdias(14)
        mynewCargapormes.d15 = dadosdias(15)
        mynewCargapormes.d16 = dadosdias(16)
        mynewCargapormes.d17 = dadosdias(17)
        mynewCargapormes.d18 = dadosdias(18)
        mynewCargapormes.d19 = dadosdias(19)
        mynewCargapormes.d20 = dadosdias(20)
        mynewCargapormes.d21 = dadosdias(21)
        mynewCargapormes.d22 = dadosdias(22)
        mynewCargapormes.d23 = dadosdias(23)
        mynewCargapormes.d24 = dadosdias(24)
        mynewCargapormes.d25 = dadosdias(25)
        mynewCargapormes.d26 = dadosdias(26)
        mynewCargapormes.d27 = dadosdias(27)
        mynewCargapormes.d28 = dadosdias(28)
        mynewCargapormes.d29 = dadosdias(29)
        mynewCargapormes.d30 = dadosdias(30)
        mynewCargapormes.d31 = dadosdias(31)
        mynewCargapormes.mes = mes
        mynewCargapormes.ano = ano
        mynewCargapormes.cargahoraria = lblcodigo.Text
        ' The record key comes from lblcodigoescalapormes, trimmed, so the caller must have set
        ' that label for the month being saved.
        mynewCargapormes.codigogerado = lblcodigoescalapormes.Text.Trim
        Dim resultado As String
        If tipo = 0 Then
            resultado = MinhaClasseDadosCargaPorMes.Atualizarcargaporms(mynewCargapormes, tipobasedados, ConexaoClienteCrypt)
            ' Only a numeric reply counts as success; the cache is fetched again so it matches
            ' what the data layer now holds.
            If IsNumeric(resultado) Then
                listaescalapormes.Clear()
                listaescalapormes = classebuscacargapormes.Retornadadoscargapormes(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
                FrmTelaPrincipal.StatusServidor.Text = "Escala Alterada Com Sucesso!"
            Else
                FrmTelaPrincipal.StatusServidor.Text = resultado
            End If
        Else
            resultado = MinhaClasseDadosCargaPorMes.Gravarcargaporms(mynewCargapormes, tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(resultado) Then
                listaescalapormes.Clear()
                listaescalapormes = classebuscacargapormes.Retornadadoscargapormes(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
                FrmTelaPrincipal.StatusServidor.Text = "Escala Gravada Com Sucesso!"
            Else
                FrmTelaPrincipal.StatusServidor.Text = resultado
            End If
        End If

    End Sub


    ''' <summary>
    ''' Deletes the workload in lblcodigo with all of its monthly schedules, after one confirmation
    ''' and a second one, defaulting to No, when schedules exist. The months are deleted first and
    ''' the workload only if that step succeeds.
    ''' </summary>
    Private Sub CmdExcluir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdExcluir.Click
        Dim resposta As Integer
        Dim minhalista As List(Of String)
        Lblstatusescala.Text = Mudastatustoolbox(3)
        resposta = MsgBox("Deseja Realmente Excluir a Carga Horaria " & lblcodigo.Text & " ?", _
                                   vbQuestion + vbYesNo, nomeaplicativo)
        If resposta = vbNo Then
            Lblstatusescala.Text = Mudastatustoolbox(0)
            Exit Sub
        End If
        ' The list is fetched here only to count the schedules for the second prompt.
        minhalista = classebuscacargapormes.Retornadadoscargapormes(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
        Dim contadorescalas As Double
        ' Every 35 strings returned are one monthly schedule. For example, 70 strings give 2
        ' schedules. Int drops any remainder.
        contadorescalas = Int(minhalista.Count / 35)
        ' With no schedules (fewer than 35 strings), the second prompt is skipped and deletion
        ' goes ahead at once.
        If contadorescalas > 0 Then
            Dim resultado As Integer
            resultado = MsgBox("FORAM ENCONTRADAS " & contadorescalas & " ESCALAS para esta carga horária!" & vbCr & _
                               "Deseja continuar Excluindo?", vbQuestion + vbYesNo + vbDefaultButton2, nomeaplicativo)
            If resultado = vbNo Then
                Lblstatusescala.Text = Mudastatustoolbox(0)
                Exit Sub
            End If
        End If

        Dim MinhaClasseDadosCargaPorMes As New Dadoscargapormes
        Dim resultadoexcluscaotodas As String
        ' If this reply is not numeric, the workload itself is kept and the reply is shown as the
        ' error.
        resultadoexcluscaotodas = MinhaClasseDadosCargaPorMes.ExcluirTodascargapormesviacargahoraria(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
        If IsNumeric(resultadoexcluscaotodas) Then
            Dim excluiuch As Boolean
            ' The calendar marks and day codes are cleared before the workload is deleted, so the
            ' blank form that follows shows nothing from the removed schedule.
            calendario.ResetDateInfo()
            For x = 1 To 31
                dadosdias(x) = "XXXX"
            Next
            ' When this returns False, no message is shown and the form stays on the deleted
            ' workload's data.
            excluiuch = classebuscacargahoraria.Excluircargahoraria(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
            If excluiuch = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Escala Excluída com Sucesso!"
                Novocadastrocargahoraria()

            End If

        Else
            FrmTelaPrincipal.StatusServidor.Text = resultadoexcluscaotodas


        End If

    End Sub

    Private Sub frameentrada02_Paint(sender As Object, e As PaintEventArgs) Handles frameentrada02.Paint

    End Sub

    Private Sub txtentrada1_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles txtentrada1.MaskInputRejected

    End Sub

    Private Sub txtentrada1_GotFocus(sender As Object, e As EventArgs) Handles txtentrada1.GotFocus
        ' Text boxes are unlocked only while the shift record is new; an existing record keeps its
        ' current lock state.
        If lblcodigoch.Text = "Novo Cadastro" Then
            FuncoesPrincipais.DesTravarTxts(Me)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Deletes the shift whose code is in lblcodigoch after a confirmation that shows the code and
    ''' the employee name. On a False result nothing is shown and the form is left as it is.
    ''' </summary>
    Private Sub cmdexcluirturno_Click(sender As Object, e As EventArgs) Handles cmdexcluirturno.Click
        LblStatusturnos.Text = FuncoesGerais.Mudastatustoolbox(3)
        Dim resposta As Integer
        resposta = MsgBox("Deseja Realmente Excluir o Registro do Turno " & lblcodigoch.Text & " ?" & vbCr & _
                           txtnomefuncionario.Text, vbQuestion + vbYesNo, FuncoesGerais.nomeaplicativo)
        If resposta = vbNo Then
            LblStatusturnos.Text = Mudastatustoolbox(0)
            Exit Sub
        End If
        Dim resultado As Boolean
        resultado = classebuscahorarios.Excluirhorario(lblcodigoch.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        If resultado = True Then
            FrmTelaPrincipal.StatusServidor.Text = "Registro Excluído com Sucesso!"

            ' A successful delete resets the shift form for a new entry.
            NovocadastroTurno()
            Exit Sub
        End If
    End Sub

    Private Sub cmdcancela_Click(sender As Object, e As EventArgs) Handles cmdcancela.Click
        ' Closes the creation wizard and goes back to the main frame without saving anything.
        FrameAssistenteCriacao.Visible = False
        frameprincipal.Visible = True
    End Sub


    Private Sub ListaCH2_Click(sender As Object, e As EventArgs) Handles ListaCH2.Click
        ' All of the work for a click on this list is done by chselecionado2.
        chselecionado2()
    End Sub

    ''' <summary>
    ''' A click assigns the current shift code in lblch to weekday slot 2, paints it with piccor2's
    ''' colour and hides the "click" hint; slots 1 to 7 follow the same pattern.
    ''' </summary>
    Private Sub picsemana2_Click(sender As Object, e As EventArgs) Handles picsemana2.Click

        lblcliquesemana2.Visible = False
        picsemana2.BackColor = piccor2.BackColor
        lblchsemana2.Text = lblch.Text
    End Sub

    ''' <summary>
    ''' A double click marks weekday slot 2 as off: red colour and code "0000". The hint label is
    ''' not shown again.
    ''' </summary>
    Private Sub picsemana2_DoubleClick(sender As Object, e As EventArgs) Handles picsemana2.DoubleClick
        picsemana2.BackColor = Color.Red
        lblchsemana2.Text = "0000"
    End Sub

    ''' <summary>
    ''' Slot 3 takes the current shift in lblch, in the same way as the other weekday slots.
    ''' </summary>
    Private Sub picsemana3_Click(sender As Object, e As EventArgs) Handles picsemana3.Click
        lblcliquesemana3.Visible = False
        picsemana3.BackColor = piccor2.BackColor
        lblchsemana3.Text = lblch.Text
    End Sub

    Private Sub picsemana4_Click(sender As Object, e As EventArgs) Handles picsemana4.Click
        lblcliquesemana4.Visible = False
        picsemana4.BackColor = piccor2.BackColor
        lblchsemana4.Text = lblch.Text
    End Sub

    Private Sub picsemana5_Click(sender As Object, e As EventArgs) Handles picsemana5.Click
        lblcliquesemana5.Visible = False
        picsemana5.BackColor = piccor2.BackColor
        lblchsemana5.Text = lblch.Text

    End Sub

    Private Sub picsemana6_Click(sender As Object, e As EventArgs) Handles picsemana6.Click
        lblcliquesemana6.Visible = False
        picsemana6.BackColor = piccor2.BackColor
        lblchsemana6.Text = lblch.Text

    End Sub

    Private Sub picsemana7_Click(sender As Object, e As EventArgs) Handles picsemana7.Click
        lblcliquesemana7.Visible = False
        picsemana7.BackColor = piccor2.BackColor
        lblchsemana7.Text = lblch.Text

    End Sub

    Private Sub picsemana1_Click(sender As Object, e As EventArgs) Handles picsemana1.Click
        lblcliquesemana1.Visible = False
        picsemana1.BackColor = piccor2.BackColor
        lblchsemana1.Text = lblch.Text
    End Sub

    ''' <summary>
    ''' Marks slot 3 as off with "0000", in the same way as the other double-click handlers.
    ''' </summary>
    Private Sub picsemana3_DoubleClick(sender As Object, e As EventArgs) Handles picsemana3.DoubleClick
        picsemana3.BackColor = Color.Red
        lblchsemana3.Text = "0000"
    End Sub

    Private Sub picsemana1_DoubleClick(sender As Object, e As EventArgs) Handles picsemana1.DoubleClick
        picsemana1.BackColor = Color.Red
        lblchsemana1.Text = "0000"
    End Sub

    Private Sub picsemana7_DoubleClick(sender As Object, e As EventArgs) Handles picsemana7.DoubleClick
        picsemana7.BackColor = Color.Red
        lblchsemana7.Text = "0000"
    End Sub

    Private Sub picsemana6_DoubleClick(sender As Object, e As EventArgs) Handles picsemana6.DoubleClick
        picsemana6.BackColor = Color.Red
        lblchsemana6.Text = "0000"
    End Sub

    Private Sub picsemana5_DoubleClick(sender As Object, e As EventArgs) Handles picsemana5.DoubleClick
        picsemana5.BackColor = Color.Red
        lblchsemana5.Text = "0000"
    End Sub

    Private Sub picsemana4_DoubleClick(sender As Object, e As EventArgs) Handles picsemana4.DoubleClick
        picsemana4.BackColor = Color.Red
        lblchsemana4.Text = "0000"
    End Sub

    Private Sub Cmdiniciarnovoferiado_Click(sender As Object, e As EventArgs) Handles Cmdiniciarnovoferiado.Click
        ' Puts the holiday form into new-record mode: the code label reads "Novo Cadastro", the
        ' fields are blanked and the text boxes unlocked.
        lblcodigoferiado.Text = "Novo Cadastro"
        txtferiado.Text = ""
        txtmotivo.Text = ""
        txtferiado.Focus()
        FuncoesPrincipais.DesTravarTxts(Me)
        Exit Sub

    End Sub

    Private Sub framelistainstevalos_Paint(sender As Object, e As PaintEventArgs) Handles framelistainstevalos.Paint

    End Sub

    Private Sub TabFerramentas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabFerramentas.SelectedIndexChanged

        ' Tab 3 unlocks the employee fields only when no vacation record is loaded, that is, when
        ' lblcodigoferias is not numeric; tab 4 just moves focus to the description box.
        Select Case TabFerramentas.SelectedIndex
            Case 3
                If IsNumeric(lblcodigoferias.Text) Then
                    Exit Sub
                Else
                    FuncoesPrincipais.DesTravarTxts(Me)
                    txtcodfuncionario.Focus()
                    Exit Sub
                End If

            Case 4
                txtdescricao.Focus()
                Exit Sub
        End Select


    End Sub

    Private Sub listviewintervalos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listviewintervalos.SelectedIndexChanged

    End Sub

    Private Sub CarbonFind1_Load(sender As Object, e As EventArgs) Handles CarbonFind1.Load

    End Sub

    Private Sub CarbonFind1_TextChanged(sender As Object, e As EventArgs) Handles CarbonFind1.TextChanged

        ' "CANCELA" closes the search control and shows the calendars again without choosing an
        ' employee.
        Select Case CarbonFind1.Text
            Case = "CANCELA"
                CarbonFind1.Visible = False
                Framecalendarios.Visible = True
                framecomandos1.Visible = True
                Exit Sub
        End Select

        ' Numeric text is taken as the chosen employee code. Clearing the text afterwards raises
        ' this handler again with "", which matches neither "CANCELA" nor a number, so that second
        ' call does nothing.
        If IsNumeric(CarbonFind1.Text) = True Then
            txtcodfuncionario.Text = CarbonFind1.Text
            CarbonFind1.Visible = False
            CarbonFind1.Text = ""
            Framecalendarios.Visible = True
            framecomandos1.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Lists the vacations of the employee in txtcodfuncionario. Every 7 strings returned form one
    ''' record, and all 7 go into subitems. The list is expected to hold whole groups of 7; a short
    ''' last group makes an index past the end throw.
    ''' </summary>
    Private Sub Cmdexibeferias_Click(sender As Object, e As EventArgs) Handles Cmdexibeferias.Click
        Dim minhalista As New List(Of String)
        ToolStrip.Enabled = False
        listaferias.Items.Clear()
        minhalista = classebuscaferias.Retornadadosferiasporfuncionario(txtcodfuncionario.Text, FuncoesGerais.tipobasedados, FuncoesGerais.ConexaoClienteCrypt)
        For X = 0 To minhalista.Count - 1 Step 7
            Dim mynewLinha As New ListViewItem
            Dim dataAO As String
            ' The third string of each group must convert to a date. Written as yyyyMMdd, the
            ' first column compares as text in date order.
            dataAO = Format(CDate(minhalista(X + 2)), "yyyyMMdd")
            mynewLinha.Text = dataAO
            mynewLinha.SubItems.Add(minhalista.Item(X))
            mynewLinha.SubItems.Add(minhalista.Item(X + 1))
            mynewLinha.SubItems.Add(minhalista.Item(X + 2))
            mynewLinha.SubItems.Add(minhalista.Item(X + 3))
            mynewLinha.SubItems.Add(minhalista.Item(X + 4))
            mynewLinha.SubItems.Add(minhalista.Item(X + 5))
            mynewLinha.SubItems.Add(minhalista.Item(X + 6))
            listaferias.Items.Add(mynewLinha)
        Next
        lblcodfunc.Text = txtcodfuncionario.Text
        lblnomefuncionario.Text = txtnomefuncionario.Text


        ' The entry frames are hidden and the list of saved vacations is shown with the employee's
        ' code and name.
        framecodigointerno.Visible = False
        frameperiodoferias.Visible = False
        frameferiascadastradas.Visible = True
        listaferias.Focus()

    End Sub

    Private Sub calendarioinicial_MonthChanged(sender As Object, e As MonthChangedEventArgs) Handles calendarioinicial.MonthChanged

    End Sub

    Private Sub calendarioinicial_DayClick(sender As Object, e As DayClickEventArgs) Handles calendarioinicial.DayClick
        ' Count = Nothing compares the count with 0, so a click that leaves no date selected does
        ' nothing.
        If calendarioinicial.SelectedDates.Count = Nothing Then
            Exit Sub
        End If
        Dim dataselecionada As Date
        dataselecionada = calendarioinicial.SelectedDates(0).Date
        ' Only the first selected date is used, shown as day/month/year.
        lblperiodoinicialferias.Text = Format(dataselecionada, "dd/MM/yyyy")


    End Sub

    Private Sub calendariofinal_MonthChanged(sender As Object, e As MonthChangedEventArgs) Handles calendariofinal.MonthChanged

    End Sub


    Private Sub calendariofinal_DayClick(sender As Object, e As DayClickEventArgs) Handles calendariofinal.DayClick
        ' The same empty check as the start calendar. Here the date is turned into text by
        ' implicit conversion, so its format follows the current culture rather than a fixed
        ' pattern.
        If calendariofinal.SelectedDates.Count = Nothing Then
            Exit Sub
        End If
        lblperiodofinalferias.Text = calendariofinal.SelectedDates(0)

    End Sub

    Private Sub cmdcalculach_Click(sender As Object, e As EventArgs) Handles cmdcalculach.Click
        ' With no shift selected, an error marker is put on the list and nothing is calculated.
        If listach.SelectedItems.Count = 0 Then
            epErro.SetError(listach, "Selecione um Turno (CH) na lista")
        Else
            Dim codigoser As String
            codigoser = listach.SelectedItems.Item(0).Text
            ' The four time boxes are read only after Carregadadosturnos has run with the selected
            ' code, so the total uses whatever that call left in them.
            Carregadadosturnos(codigoser)
            Dim tempototal As String
            tempototal = FuncoesGerais.Relatorios.tempototalasertrabalhadoch(txtentrada1.Text, txtsaida1.Text, txtentrada2.Text, txtsaida2.Text)
            MsgBox("Tempo Total a Ser Trabalhado: " & tempototal & vbCr & "CH: " & lblch.Text, vbInformation + vbOKOnly, nomeaplicativo)

        End If
    End Sub

    Private Sub cmdgerarescallatrabalho_Click(sender As Object, e As EventArgs) Handles cmdgerarescallatrabalho.Click
        ' Each input is checked in turn and the first failure stops the run, leaving only that one
        ' error marker after the Clear.
        epErro.Clear()
        If Not IsNumeric(txtdiastrabalho01.Text) Then
            epErro.SetError(txtdiastrabalho01, "Valor deve ser Numérico")
            Exit Sub
        End If
        If Not IsNumeric(txtdiastrabalho02.Text) Then
            epErro.SetError(txtdiastrabalho02, "Valor deve ser Numérico")
            Exit Sub
        End If
        If Not IsDate(txtdatainicial.Text) Then
            epErro.SetError(txtdatainicial, "Data Inválida")
            Exit Sub
        End If
        If Not IsDate(txtdatafinal.Text) Then
            epErro.SetError(txtdatafinal, "Data Inválida")
            Exit Sub
        End If

        ' The text values are converted implicitly to Date and Integer parameters, so the dates
        ' are read with the current culture's rules.
        Gravarcargapormesassistentediafolga(txtdatainicial.Text, txtdatafinal.Text, txtdiastrabalho01.Text, txtdiastrabalho02.Text)
        ' After the months are written, the workload's control window is opened and this form is
        ' closed.
        FrmTelaPrincipal.JanelaControleCargaHoraria(lblcodigo.Text, 0, "")
        framemescarga.Visible = True
        tabassistente.Visible = False
        FrmTelaPrincipal.StatusServidor.Text = "Assistente de Carga Horária Concluído!"
        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills and saves one monthly schedule per month from datainicio to datafim. Days alternate
    ''' between fator1 days of the shift in lblcodigochescalafator1 and fator2 days of the shift in
    ''' lblcodigochescalafator2. For example, fator1 = 2 and fator2 = 1 give shift1, shift1, shift2,
    ''' shift1, shift1, shift2 and so on. The counters and phase flags are not reset between months,
    ''' so the cycle carries on across month ends. A factor of 0 or 1 still gives one day of that
    ''' shift, because the counter is tested after it is raised.
    ''' </summary>
    Private Sub Gravarcargapormesassistentediafolga(ByVal datainicio As Date, ByVal datafim As Date, ByVal fator1 As Integer, ByVal fator2 As Integer)
        Dim dia As Integer
        Dim data As String
        Dim newdate As DateTime
        Dim flag As Integer
        ' diainicial holds the day of the month of datainicio. It is the first day of the first
        ' month to fill. It is set to 0 when the loop moves to the next month.
        Dim diainicial As Integer = Format(datainicio, "dd")
        Dim mesatual As Integer = Format(datainicio, "MM")
        Dim anodatainicial As Integer = Format(datainicio, "yyyy")
        Dim paraescala As Boolean = True
        ' paraescalaFone True means the shift-2 phase; paraescala True with paraescalaFone False
        ' means the shift-1 phase.
        Dim paraescalaFone As Boolean
        paraescalaFone = False
        Dim contadorfator1 As Integer
        Dim contadorfator2 As Integer
        contadorfator1 = 0
        contadorfator2 = 0

        For dia = 1 To 31
            dadosdias(dia) = "XXXX"
        Next
        Dim codigointerno As String
        ' Record key: two-digit month, four-digit year, then the workload code. Month 3 of year
        ' 2030 with code "17" gives "03203017". Cmdexcluescalames reads the month and year back
        ' from these same positions.
        codigointerno = Format(mesatual, "0#") & Format(anodatainicial, "000#") & lblcodigo.Text

        For dia = diainicial To 31
            data = Format(dia, "0#") & "/" & Format(mesatual, "0#") & "/" & anodatainicial
            ' IsDate judges the day/month/year text by the current culture; a day it rejects is
            ' skipped without being scheduled or saved.
            If IsDate(data) Then
                If (DateTime.TryParseExact(data, "MM/dd/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, newdate)) Then
                    newdate = CDate(data)
                Else
                    newdate = (Format(dia, "0#") & "/" & Format(mesatual, "0#") & "/" & anodatainicial)
                End If
            Else
                Continue For
            End If

            ' Days after datafim get no shift, but they still fall through to the save below. The
            ' month containing datafim is therefore saved on its first day past datafim, or on
            ' datafim itself when that is the month's last day.
            If newdate <= datafim Then
                ' Whether the record already exists is checked for every day in range. A reply of
                ' "1" makes the save an update (flag 0); any other reply makes it an insert.
                If classebuscacargapormes.verificasecodigocargapormesexiste(codigointerno, tipobasedados, ConexaoClienteCrypt) = "1" Then
                    flag = 0
                Else
                    flag = 1
                End If
                If Date.DaysInMonth(anodatainicial, mesatual) >= dia Then
                    If paraescalaFone Then
                        dadosdias(dia) = lblcodigochescalafator2.Text
                        contadorfator2 = contadorfator2 + 1
                        ' Reaching fator2 days of shift 2 switches back to shift 1 and restarts
                        ' the count.
                        If contadorfator2 >= fator2 Then
                            paraescala = True
                            paraescalaFone = False
                            contadorfator2 = 0
                        End If
                    Else
                        If paraescala Then
                            dadosdias(dia) = lblcodigochescalafator1.Text
                            contadorfator1 = contadorfator1 + 1
                            ' Reaching fator1 days of shift 1 switches to the shift-2 phase.
                            If contadorfator1 >= fator1 Then
                                paraescala = False
                                paraescalaFone = True
                                contadorfator1 = 0
                            End If
                        End If

                    End If

                End If

                ' Saving waits until the last day of the month; every earlier day in range
                ' continues the loop.
                If Date.DaysInMonth(anodatainicial, mesatual) > dia Then
                    Continue For
                End If
            End If
            ' The record takes all 31 entries of dadosdias, so days before the start day, past
            ' datafim or past the month's length keep "XXXX".
            Dim MinhaClasseDadosCargaPorMesassistente As New Dadoscargapormes
            Dim mynewCargapormesassistente As New Dadoscargapormes.cargapormesObj
            mynewCargapormesassistente.d01 = dadosdias(1)
            mynewCargapormesassistente.d02 = dadosdias(2)
            mynewCargapormesassistente.d03 = dadosdias(3)
            mynewCargapormesassistente.d04 = dadosdias(4)
            mynewCargapormesassistente.d05 = dadosdias(5)
            mynewCargapormesassistente.d06 = dadosdias(6)
            mynewCargapormesassistente.d07 = dadosdias(7)
            mynewCargapormesassistente.d08 = dadosdias(8)
            mynewCargapormesassistente.d09 = dadosdias(9)
            mynewCargapormesassistente.d10 = dadosdias(10)
            mynewCargapormesassistente.d11 = dadosdias(11)
            mynewCargapormesassistente.d12 = dadosdias(12)
            mynewCargapormesassistente.d13 = dadosdias(13)
            mynewCargapormesassistente.d14 = dadosdias(14)
            mynewCargapormesassistente.d15 = dadosdias(15)
            mynewCargapormesassistente.d16 = dadosdias(16)
            mynewCargapormesassistente.d17 = dadosdias(17)
            mynewCargapormesassistente.d18 = dadosdias(18)
            mynewCargapormesassistente.d19 = dadosdias(19)
            mynewCargapormesassistente.d20 = dadosdias(20)
            mynewCargapormesassistente.d21 = dadosdias(21)
            mynewCargapormesassistente.d22 = dadosdias(22)
            mynewCargapormesassistente.d23 = dadosdias(23)
            mynewCargapormesassistente.d24 = dadosdias(24)
            mynewCargapormesassistente.d25 = dadosdias(25)
            mynewCargapormesassistente.d26 = dadosdias(26)
            mynewCargapormesassistente.d27 = dadosdias(27)
            mynewCargapormesassistente.d28 = dadosdias(28)
            mynewCargapormesassistente.d29 = dadosdias(29)
            mynewCargapormesassistente.d30 = dadosdias(30)
            mynewCargapormesassistente.d31 = dadosdias(31)
            mynewCargapormesassistente.mes = mesatual
            mynewCargapormesassistente.ano = anodatainicial
            mynewCargapormesassistente.cargahoraria = lblcodigo.Text
            mynewCargapormesassistente.codigogerado = codigointerno

            ' flag comes from the last existence check made for this month.
            If flag = 0 Then


                'atualiza
                Dim resultadoassistente As String
                resultadoassistente = MinhaClasseDadosCargaPorMesassistente.Atualizarcargaporms(mynewCargapormesassistente, tipobasedados, ConexaoClienteCrypt)
                If IsNumeric(resultadoassistente) Then

                    FrmTelaPrincipal.StatusServidor.Text = "Escala Alterada Com Sucesso!"
                Else
                    ' A failed save shows a message box but does not stop the loop; later months
                    ' are still written.
                    MsgBox(resultadoassistente, vbExclamation + vbOKOnly, nomeaplicativo)
                End If
            Else
                'grava
                Dim resultadoassistente As String
                resultadoassistente = MinhaClasseDadosCargaPorMesassistente.Gravarcargaporms(mynewCargapormesassistente, tipobasedados, ConexaoClienteCrypt)
                If IsNumeric(resultadoassistente) Then
                    FrmTelaPrincipal.StatusServidor.Text = "Escala Gravada Com Sucesso!"
                Else
                    MsgBox(resultadoassistente, vbExclamation + vbOKOnly, nomeaplicativo)
                End If


            End If
            ' The loop ends once the day just handled has reached datafim; otherwise it moves on
            ' to day 1 of the next month.
            If newdate >= datafim Then
                Exit For
            Else
                ' dia is set to 0 because Next adds 1, so the next month starts at day 1. diainicial
                ' = 0 makes sure later months start at day 1, not at the first day of datainicio.
                diainicial = 0
                dia = diainicial
                ' The month goes up by one, and after 12 it goes back to 1 with the year raised,
                ' so a December start continues in January of the next year.
                mesatual = mesatual + 1
                If mesatual > 12 Then
                    mesatual = 1
                    anodatainicial = anodatainicial + 1
                End If
                ' A new month starts with every day empty so no codes from the previous month
                ' carry over.
                For X = 1 To 31
                    dadosdias(X) = "XXXX"
                Next
                ' The key is built again for the new month and year with the same layout as
                ' before.
                codigointerno = Format(mesatual, "0#") & Format(anodatainicial, "000#") & lblcodigo.Text

            End If
        Next

    End Sub

    Private Sub cmdvoltaescala_Click(sender As Object, e As EventArgs) Handles cmdvoltaescala.Click
        ' Like the other back buttons, returns from the wizard to the main frame without saving.
        FrameAssistenteCriacao.Visible = False
        frameprincipal.Visible = True
    End Sub

    Private Sub cmdvoltarass_Click(sender As Object, e As EventArgs) Handles cmdvoltarass.Click
        FrameAssistenteCriacao.Visible = False
        frameprincipal.Visible = True

    End Sub

    Private Sub tabassistente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabassistente.SelectedIndexChanged
        Select Case Me.tabassistente.SelectedIndex

            Case 0
                Exit Sub
            Case 1
                ' On the dates tab, if the start date is not a valid date, both fields get
                ' defaults: today, and 31/12 of the current year.
                If Not IsDate(txtdatainicial.Text) Then
                    txtdatainicial.Text = Format(Now, "dd/MM/yyyy")
                    txtdatafinal.Text = "31/12/" & Now.Year
                End If
                Exit Sub
            Case 2
                ' The workload combo is filled only once, while it is empty. Every 4 strings make
                ' one entry, shown as "name {code}" with the third string as the name and the
                ' first as the code, and the current workload is preselected.
                If combocargahoraria.Items.Count = Nothing Then
                    Dim Minhalista As New List(Of String)
                    Minhalista = classebuscacargahoraria.Retornadadoscargahorarias("", tipobasedados, ConexaoClienteCrypt)
                    For X = 0 To Minhalista.Count - 1 Step 4
                        Dim nomeecodigo As String
                        nomeecodigo = Minhalista.Item(X + 2) & " {" & Minhalista.Item(X) & "}"
                        combocargahoraria.Items.Add(nomeecodigo)
                    Next
                    combocargahoraria.Text = txtnome.Text & " {" & lblcodigo.Text & "}"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Copies all months of the chosen workload into a new one. The code is taken from after "{":
    ''' for "Noite {12}", InStr gives 7, Mid from 8 gives "12}", and removing "}" leaves "12". Text
    ''' without "{" gives 0, which equals Nothing, so an error marker is set.
    ''' </summary>
    Private Sub cmdselecionacargahoraria_Click(sender As Object, e As EventArgs) Handles cmdselecionacargahoraria.Click
        Dim codigocargaorigem As String = ""
        Dim posicaochave As Integer = 0

        Dim Textotodo As String = combocargahoraria.Text
        posicaochave = InStr(combocargahoraria.Text, "{")
        If posicaochave = Nothing Then
            epErro.SetError(combocargahoraria, "Selecione uma Carga Horária Válida")
            Exit Sub
        End If
        codigocargaorigem = Mid(combocargahoraria.Text, posicaochave + 1).Replace("}", "")
        ' A new workload named after txtnomenovacarga is created and saved before the copy. Its
        ' code is then read from lblcodigo; the conversion to Integer throws if that label is not
        ' numeric.
        Novocadastrocargahoraria()
        txtnome.Text = txtnomenovacarga.Text & " (CARGA COPIADA)"
        SalvarRegistroCargaHoraria()
        Dim codigonovocargahoraria As Integer
        codigonovocargahoraria = lblcodigo.Text
        Dim resultado As String
        resultado = classebuscacargapormes.duplicarcargapormes(codigocargaorigem, codigonovocargahoraria, tipobasedados, ConexaoClienteCrypt)
        ' "1" is a finished copy and "False" a source with no months; any other text is the error.
        If resultado = "1" Then
            FrmTelaPrincipal.JanelaControleCargaHoraria(codigonovocargahoraria, 0, "")
            Me.Close()
            Exit Sub
        ElseIf resultado <> "False" Then
            FrmTelaPrincipal.StatusServidor.Text = resultado
        End If

    End Sub

    Private Sub framecadastroferias_Paint(sender As Object, e As PaintEventArgs) Handles framecadastroferias.Paint

    End Sub

    Private Sub Optferiascoletivas_CheckedChanged(sender As Object, e As EventArgs) Handles Optferiascoletivas.CheckedChanged
        ' Collective vacations: the sector combo is filled once, sector selection is enabled,
        ' single-employee selection is disabled and the employee code is cleared; with "select
        ' all" ticked, every employee row is checked.
        If Optferiascoletivas.Checked = True Then
            If combosetor.Items.Count = Nothing Then
                Preenchecombosubcadastros(5, combosetor, False, False)
            End If
            frameescolhesetor.Enabled = True
            cmdverlista.Enabled = True
            frameselecionafuncionario.Enabled = False
            txtcodfuncionario.Text = ""
            If chkselecionatodos.Checked Then
                For x = 0 To listafuncionarios.Items.Count - 1
                    listafuncionarios.Items(x).Checked = True

                Next
            End If


        Else
            ' Unchecking returns to choosing a single employee and locks the sector controls.
            frameescolhesetor.Enabled = False
            cmdverlista.Enabled = False
            frameselecionafuncionario.Enabled = True

        End If
    End Sub

    Private Sub Cmdexcluescalames_Click(sender As Object, e As EventArgs) Handles Cmdexcluescalames.Click
        Dim resposta As Integer
        ' Deletes the month whose key is in lblcodigoescalapormes, then refreshes the cache and
        ' shows that month again.
        resposta = MsgBox("Deseja realmente EXCLUIR a escala mensal atual ?", vbQuestion + vbYesNo, FuncoesGerais.nomeaplicativo)
        If resposta = vbNo Then
            Exit Sub
        End If
        Dim MinhaClasseDadosCargaPorMes As New Dadoscargapormes
        Dim resultadooperacao As Boolean
        resultadooperacao = classebuscacargapormes.Excluircargapormes(lblcodigoescalapormes.Text, tipobasedados, ConexaoClienteCrypt)
        If resultadooperacao = True Then
            FrmTelaPrincipal.StatusServidor.Text = "Escala Excluída com Sucesso!"
            listaescalapormes = classebuscacargapormes.Retornadadoscargapormes(lblcodigo.Text, tipobasedados, ConexaoClienteCrypt)
            Dim mesexcluido As String
            Dim anoexcluido As String
            ' Month and year are read from characters 1 to 2 and 3 to 6 of the key, which matches
            ' the month, year, code layout built by the wizard.
            mesexcluido = Mid(lblcodigoescalapormes.Text, 1, 2)
            anoexcluido = Mid(lblcodigoescalapormes.Text, 3, 4)
            verificaescalames(mesexcluido, anoexcluido, lblcodigo.Text)
        Else
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Excluir Escala!"
        End If

    End Sub

    Private Sub CmdBuscaEscala_Click(sender As Object, e As EventArgs) Handles CmdBuscaEscala.Click
        Dim myBusca As String
        ' Cancelling the input box gives an empty string, which matches only a row whose second
        ' column is empty.
        myBusca = InputBox("Digite o CH a ser localizado na lista:", "Busca de Horário")
        For X = 0 To listach.Items.Count - 1

            ' The match is exact text on the second column, and only the first matching row is
            ' selected and loaded.
            If myBusca = listach.Items(X).SubItems(1).Text Then
                listach.Items(X).Selected = True
                listach.Items(X).EnsureVisible()
                chselecionado()
                Exit For
            End If

        Next

    End Sub

    Private Sub lblperiodofinalferias_Click(sender As Object, e As EventArgs) Handles lblperiodofinalferias.Click

    End Sub

    Private Sub Framecalendarios_Paint(sender As Object, e As PaintEventArgs) Handles Framecalendarios.Paint

    End Sub


    Private Sub cmdlocalizarturno_Click(sender As Object, e As EventArgs) Handles cmdlocalizarturno.Click
        framecadastroch.Visible = False
        ' The shift list is loaded each time it opens, so it shows the current records.
        CarregaListaCH(ListaTurnos)
        Frameturnoscadastrados.Visible = True
    End Sub

    Private Sub Cmdvoltaturno_Click(sender As Object, e As EventArgs) Handles Cmdvoltaturno.Click
        framecadastroch.Visible = True
        Frameturnoscadastrados.Visible = False
    End Sub

    Private Sub ListaTurnos_Click(sender As Object, e As EventArgs) Handles ListaTurnos.Click
        ' A click that leaves nothing selected compares as 0 against Nothing and is ignored;
        ' otherwise the first selected code is loaded and the form returns to the shift entry
        ' frame.
        If ListaTurnos.SelectedItems.Count = Nothing Then
            Exit Sub
        End If
        Dim codigoescolhido As String
        codigoescolhido = ListaTurnos.SelectedItems.Item(0).Text
        Carregadadosturnos(codigoescolhido)
        framecadastroch.Visible = True
        Frameturnoscadastrados.Visible = False

    End Sub
End Class
