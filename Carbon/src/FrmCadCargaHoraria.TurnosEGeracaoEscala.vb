' Manages the shift records and the monthly schedule wizard for this workload form.
' SalvarRegistroTurno inserts a new shift, saves an edited one, or switches the form into edit
' mode, depending on lblcodigoch and the status label; the back and forward buttons walk the
' stored shift codes and reload one. Each weekday label takes the selected CH code, and the
' generate button turns those seven codes into one stored record per month across the chosen
' range. Generation, month reloads and day clicks all share the 1-based dadosdias array of 31 day
' slots, where "XXXX" marks a day with no code, and each month record is keyed by two-digit month,
' four-digit year and lblcodigo.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports zalratec
Partial Public Class FrmCadCargaHoraria
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses its path from state: a non-numeric lblcodigoch means a new shift to insert;
    ''' otherwise "Modificando Registro" means save the edits, and any other status only unlocks the
    ''' fields for editing.
    ''' </summary>
    Private Sub SalvarRegistroTurno()
        ' Without the permission the method returns before reading any field.
        If verificaseusuariotempermissao(11) = False Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If
        Dim dadoshorarios As New Dadoshorarios.horariosObj
        ' The button's background colour is stored as an HTML colour string.
        dadoshorarios.cor = ColorTranslator.ToHtml(cmdselecionacor.BackColor)
        dadoshorarios.entrada01 = txtentrada1.Text
        dadoshorarios.saida01 = txtsaida1.Text
        dadoshorarios.entrada02 = txtentrada2.Text
        dadoshorarios.saida02 = txtsaida2.Text
        Dim maiorcod As Integer, codstmp As String
        If IsNumeric(lblcodigoch.Text) = False Then
            ' The new code is the highest stored code plus one, so if the highest is 7 the new
            ' shift gets code 8.
            maiorcod = classebuscahorarios.RetornaMaiorcodigoCadastradohorarios(tipobasedados, ConexaoClienteCrypt)
            maiorcod = maiorcod + 1
            If txtch.Text = "" Then
                ' "000#" pads to four digits, so 8 becomes "0008"; a code above 9999 keeps all its
                ' digits.
                dadoshorarios.CH = Format(maiorcod, "000#")
                txtch.Text = Format(maiorcod, "000#")
            Else
                dadoshorarios.CH = txtch.Text
            End If
            ' If the incremented code is below 1, nothing is inserted and control falls through to
            ' the status check below.
            If maiorcod >= 1 Then
                dadoshorarios.codigo = maiorcod
                codstmp = classebuscahorarios.Gravarhorario(dadoshorarios, tipobasedados, ConexaoClienteCrypt)
                ' A numeric return means the save worked; any other text is the error, which goes
                ' to the main window's status bar.
                If IsNumeric(codstmp) = True Then
                    Me.Text = "Cadastro de Turno - CH" & " " & txtch.Text
                    ' Putting the code into lblcodigoch makes the next save take the update path.
                    lblcodigoch.Text = maiorcod
                    LblStatusturnos.Text = "Modificando Registro"
                    TravarTxts(Me)
                    FrmTelaPrincipal.StatusServidor.Text = "Turno Cadastrado com Sucesso!"
                Else
                    FrmTelaPrincipal.StatusServidor.Text = codstmp
                End If
                ' After an insert attempt the method stops, so the insert and update paths never
                ' both run in one call.
                Exit Sub
            End If
        End If
        ' The first save on a record that is not in "Modificando Registro" only unlocks the
        ' fields; a second save writes the changes.
        If LblStatusturnos.Text = "Modificando Registro" Then
            dadoshorarios.codigo = lblcodigoch.Text.Trim
            If txtch.Text = "" Then
                ' A blank CH is rebuilt from the record code, so code "12" gives CH "0012".
                dadoshorarios.CH = Format(Int(lblcodigoch.Text.Trim), "000#")
                txtch.Text = dadoshorarios.CH
            Else
                dadoshorarios.CH = txtch.Text
            End If
            codstmp = classebuscahorarios.Atualizarhorario(dadoshorarios, tipobasedados, ConexaoClienteCrypt)
            If IsNumeric(codstmp) = True Then
                Me.Text = "Cadastro de Turno - CH" & " " & txtch.Text
                FrmTelaPrincipal.StatusServidor.Text = "Turno Alterado com Sucesso!"
                ' After an update the form goes back to read-only, whereas after an insert it
                ' stays in "Modificando Registro".
                LblStatusturnos.Text = "Somente Leitura"
                TravarTxts(Me)
            Else
                FrmTelaPrincipal.StatusServidor.Text = codstmp
            End If
        Else
            LblStatusturnos.Text = "Modificando Registro"
            DesTravarTxts(Me)
            txtnome.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Gets every stored shift code and asks VoltarRegistro for the one before the current code. A
    ''' one-item list with non-numeric text is a signal instead of data: "NAOENCONTRADO" means no
    ''' records, and anything else is an error message.
    ''' </summary>
    Private Sub Cmdvoltarcadastroturno_Click(sender As Object, e As EventArgs) Handles Cmdvoltarcadastroturno.Click
        Dim codigosregistromodificar As New List(Of String)
        Dim Registroatual, Regantes As String
        Regantes = lblcodigoch.Text
        Registroatual = Regantes
        codigosregistromodificar = classebuscahorarios.Retornalistadecodigoscadastradoshorarios(ConexaoClienteCNPJ, tipobasedados, ConexaoClienteCrypt)
        If codigosregistromodificar.Count = 1 Then
            If IsNumeric(codigosregistromodificar.Item(0)) = False Then
                If codigosregistromodificar.Item(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                Else
                    FrmTelaPrincipal.StatusServidor.Text = codigosregistromodificar.Item(0)
                End If
                Exit Sub
            End If
        End If
        ' If VoltarRegistro returns the same code, the current record is reloaded and reported as
        ' the first one.
        Registroatual = VoltarRegistro(codigosregistromodificar, Registroatual)
        Carregadadosturnos(Int(Registroatual))
        If Regantes = Registroatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Primeiro Registro!"
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the back button, using AvancarRegistro; an unchanged code means the last record is
    ''' already shown.
    ''' </summary>
    Private Sub cmdavancarcadastroturnos_Click(sender As Object, e As EventArgs) Handles cmdavancarcadastroturnos.Click
        Dim codigosregistromodificar As New List(Of String)
        Dim Registroatual, Regantes As String
        Regantes = lblcodigoch.Text
        Registroatual = Regantes
        codigosregistromodificar = classebuscahorarios.Retornalistadecodigoscadastradoshorarios(ConexaoClienteCNPJ, tipobasedados, ConexaoClienteCrypt)
        If codigosregistromodificar.Count = 1 Then
            If IsNumeric(codigosregistromodificar.Item(0)) = False Then
                If codigosregistromodificar.Item(0) = "NAOENCONTRADO" Then
                    FrmTelaPrincipal.StatusServidor.Text = "Cadastros Não Localizados!"
                Else
                    FrmTelaPrincipal.StatusServidor.Text = codigosregistromodificar.Item(0)
                End If
                Exit Sub
            End If
        End If
        Registroatual = AvancarRegistro(codigosregistromodificar, Registroatual)
        Carregadadosturnos(Int(Registroatual))
        If Regantes = Registroatual Then
            FrmTelaPrincipal.StatusServidor.Text = "Último Registro!"
        End If
    End Sub

    ''' <summary>
    ''' A record without a numeric code is saved first so that it gets one; the form is then put
    ''' into edit mode and shows the CH frame whether or not that save succeeded.
    ''' </summary>
    Private Sub cmdmodificarturno_Click(sender As Object, e As EventArgs) Handles cmdmodificarturno.Click
        If IsNumeric(lblcodigoch.Text) = False Then SalvarRegistroTurno()
        LblStatusturnos.Text = "Modificando Registro"
        FrameCH.Visible = True
        txtch.Focus()
        DesTravarTxts(Me)
    End Sub

    ''' <summary>
    ''' Each weekday label hides its prompt and copies the colour from piccor2 and the code from
    ''' lblch; in the schedule, week slot 1 is Sunday, slot 2 Monday, and so on to slot 7 for
    ''' Saturday.
    ''' </summary>
    Private Sub lblcliquesemana2_Click(sender As Object, e As EventArgs) Handles lblcliquesemana2.Click
        lblcliquesemana2.Visible = False
        picsemana2.BackColor = piccor2.BackColor
        lblchsemana2.Text = lblch.Text
    End Sub

    Private Sub lblcliquesemana3_Click(sender As Object, e As EventArgs) Handles lblcliquesemana3.Click
        lblcliquesemana3.Visible = False
        picsemana3.BackColor = piccor2.BackColor
        lblchsemana3.Text = lblch.Text
    End Sub

    Private Sub lblcliquesemana4_Click(sender As Object, e As EventArgs) Handles lblcliquesemana4.Click
        lblcliquesemana4.Visible = False
        picsemana4.BackColor = piccor2.BackColor
        lblchsemana4.Text = lblch.Text
    End Sub

    Private Sub lblcliquesemana5_Click(sender As Object, e As EventArgs) Handles lblcliquesemana5.Click
        lblcliquesemana5.Visible = False
        picsemana5.BackColor = piccor2.BackColor
        lblchsemana5.Text = lblch.Text
    End Sub

    Private Sub lblcliquesemana6_Click(sender As Object, e As EventArgs) Handles lblcliquesemana6.Click
        lblcliquesemana6.Visible = False
        picsemana6.BackColor = piccor2.BackColor
        lblchsemana6.Text = lblch.Text
    End Sub

    Private Sub lblcliquesemana7_Click(sender As Object, e As EventArgs) Handles lblcliquesemana7.Click
        lblcliquesemana7.Visible = False
        picsemana7.BackColor = piccor2.BackColor
        lblchsemana7.Text = lblch.Text
    End Sub

    Private Sub lblcliquesemana1_Click(sender As Object, e As EventArgs) Handles lblcliquesemana1.Click
        lblcliquesemana1.Visible = False
        picsemana1.BackColor = piccor2.BackColor
        lblchsemana1.Text = lblch.Text
    End Sub

    ''' <summary>
    ''' Writes one month record for each month from the chosen start month through ctdnummes months
    ''' later, filling the days from the seven weekday codes, then opens the schedule control window
    ''' and closes the form.
    ''' </summary>
    Private Sub cmdgeraescala_Click(sender As Object, e As EventArgs) Handles cmdgeraescala.Click
        Dim anoint As Integer = comboano3.Text

        ' The month list is zero-based, so index 2 gives month 3.
        Dim mesint As Integer = combomes3.SelectedIndex + 1
        Dim mesfimint, anofim As Integer

        Dim dataprocesso, dataini, datafim As Date
        ' The start date is parsed from day-first text, so the result follows the current
        ' culture's date order.
        dataini = CDate("01/" & Format(mesint, "0#") & "/" & anoint)
        ' The loop runs while the date is before datafim plus one month, which covers ctdnummes +
        ' 1 months: starting in March with ctdnummes 2, it processes March, April and May.
        datafim = dataini.AddMonths(Convert.ToInt32(ctdnummes.Value))
        dataprocesso = dataini
        ' The code "0000" counts as the day off; if no weekday has it, the user must confirm, and
        ' No is the default button.
        Dim naotemdiaretirado As Boolean = False
        If lblchsemana1.Text = "0000" Then naotemdiaretirado = True
        If lblchsemana2.Text = "0000" Then naotemdiaretirado = True
        If lblchsemana3.Text = "0000" Then naotemdiaretirado = True
        If lblchsemana4.Text = "0000" Then naotemdiaretirado = True
        If lblchsemana5.Text = "0000" Then naotemdiaretirado = True
        If lblchsemana6.Text = "0000" Then naotemdiaretirado = True
        If lblchsemana7.Text = "0000" Then naotemdiaretirado = True

        If naotemdiaretirado = False Then
            If MsgBox("ATENÇÃO:" & vbCr & "Nenhum dia foi selecionado como Folga(DSR)! " & vbCr & "Deseja continuar mesmo assim?", MsgBoxStyle.Question + vbYesNo + vbDefaultButton2, nomeaplicativo) = MsgBoxResult.No Then Exit Sub
        End If
        ' A weekday that was never assigned still shows non-numeric text; "0000" is numeric, so it
        ' passes this check.
        Dim naotemch As Boolean = False
        If IsNumeric(lblchsemana1.Text) = False Then naotemch = True
        If IsNumeric(lblchsemana2.Text) = False Then naotemch = True
        If IsNumeric(lblchsemana3.Text) = False Then naotemch = True
        If IsNumeric(lblchsemana4.Text) = False Then naotemch = True
        If IsNumeric(lblchsemana5.Text) = False Then naotemch = True
        If IsNumeric(lblchsemana6.Text) = False Then naotemch = True
        If IsNumeric(lblchsemana7.Text) = False Then naotemch = True
        If naotemch = True Then
            If MsgBox("ATENÇÃO: Existe dia da Semana com CH não selecionado! " & vbCr & "Deseja continuar mesmo assim?", MsgBoxStyle.Question + vbYesNo + vbDefaultButton2, nomeaplicativo) = MsgBoxResult.No Then Exit Sub
        End If
        Try
            ' The wizard frame stays disabled during the loop, and DoEvents lets the status text
            ' repaint for each month.
            Me.FrameAssistenteCriacao.Enabled = False
            Do While dataprocesso < datafim.AddMonths(1)
                mesfimint = Format(dataprocesso, "MM")
                anofim = Format(dataprocesso, "yyyy")
                FrmTelaPrincipal.StatusServidor.Text = "Gerando Escala Mensal... Mês e Ano: " & mesfimint & "/" & anofim
                DoEvents()
                ' The month key is two-digit month, four-digit year and lblcodigo; a key already
                ' in listaescalapormes is updated (tipo 0), otherwise a new record is inserted
                ' (tipo 1).
                If Verificasecodigocargapormesexistenalista(Format(mesfimint, "0#") & Format(anofim, "000#") & lblcodigo.Text, listaescalapormes) = False Then
                    Gravarcargapormesassistente(1, mesfimint, anofim)
                Else
                    Gravarcargapormesassistente(0, mesfimint, anofim)
                End If
                dataprocesso = dataprocesso.AddMonths(1)
            Loop
            FrmTelaPrincipal.StatusServidor.Text = "Escala Mensal GERADA COM SUCESSO!"
            Me.FrameAssistenteCriacao.Enabled = True
            FrmTelaPrincipal.JanelaControleCargaHoraria(lblcodigo.Text, 0, "")
            Me.Close()
        Catch ex As Exception
            Me.FrameAssistenteCriacao.Enabled = True
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Gerar Escala Mensal...Verifique sua conexão..."
            Exit Sub

        End Try
        ' A non-numeric lblcodigoescalapormes is rebuilt as month plus year, so the Mid calls
        ' below always read the month from positions 1-2 and the year from positions 3-6.
        If IsNumeric(lblcodigoescalapormes.Text) = False Then lblcodigoescalapormes.Text = Format(calendario.ActiveMonth.Month, "0#") & Format(calendario.Dates(14), "yyyy")
        Dim messtr, anostr As String
        messtr = Mid(lblcodigoescalapormes.Text, 1, 2)
        anostr = Mid(lblcodigoescalapormes.Text, 3, 4)
        verificaescalames(messtr, anostr, lblcodigo.Text)
        TravarTxts(Me)
        Me.framemescarga.Visible = True
        Me.tabassistente.Visible = False
        Me.BarraFerramentas.Enabled = True
        FrmTelaPrincipal.StatusServidor.Text = "Assistente de Carga Horária Concluído!"
        Me.FrameAssistenteCriacao.Visible = False
        Me.frameprincipal.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the 31 day codes for one month and then inserts (tipo 1) or updates (tipo 0) the
    ''' month record under the same key format as the generation loop.
    ''' </summary>
    Private Sub Gravarcargapormesassistente(ByVal tipo As Integer, ByVal mes As Integer, ByVal ano As Integer)
        Dim dadoscargapormes As New Dadoscargapormes
        Dim dadoscargapormesobj As New Dadoscargapormes.cargapormesObj
        Dim codigogeradomes As String
        codigogeradomes = Format(mes, "0#") & Format(ano, "000#") & lblcodigo.Text
        Dim contcolunas As Integer
        Dim dataelemento As Date
        Dim stmp As String
        For contcolunas = 1 To 31
            ' Each slot is cleared first, so values from an earlier month cannot stay in days that
            ' this month lacks.
            dadosdias(contcolunas) = Nothing
            stmp = Format(contcolunas, "0#") & "/" & Format(mes, "0#") & "/" & ano
            ' A day the month does not have, such as day 31 in a 30-day month, fails IsDate, gets
            ' no weekday code and ends up as "XXXX".
            If IsDate(stmp) = True Then
                ' Both branches convert the same text with CDate, so the date comes from the
                ' current culture's order whatever the exact-format test returns.
                If Date.TryParseExact(stmp, "MM/dd/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, dataelemento) Then
                    dataelemento = CDate(stmp)
                Else
                    dataelemento = CDate(Format(contcolunas, "0#") & "/" & Format(mes, "0#") & "/" & ano)
                End If

                If dataelemento.DayOfWeek = DayOfWeek.Monday Then
                    dadosdias(contcolunas) = lblchsemana2.Text
                End If
                If dataelemento.DayOfWeek = DayOfWeek.Tuesday Then
                    dadosdias(contcolunas) = lblchsemana3.Text
                End If
                If dataelemento.DayOfWeek = DayOfWeek.Wednesday Then
                    dadosdias(contcolunas) = lblchsemana4.Text
                End If
                If dataelemento.DayOfWeek = DayOfWeek.Thursday Then
                    dadosdias(contcolunas) = lblchsemana5.Text
                End If
                If dataelemento.DayOfWeek = DayOfWeek.Friday Then
                    dadosdias(contcolunas) = lblchsemana6.Text
                End If
                If dataelemento.DayOfWeek = DayOfWeek.Saturday Then
                    dadosdias(contcolunas) = lblchsemana7.Text
                End If
                If dataelemento.DayOfWeek = DayOfWeek.Sunday Then
                    dadosdias(contcolunas) = lblchsemana1.Text
                End If

            End If
            ' In Visual Basic, comparing a string to Nothing is also true for an empty string, so
            ' a blank weekday label also becomes "XXXX".
            If dadosdias(contcolunas) = Nothing Then
                dadosdias(contcolunas) = "XXXX"
            End If
        Next
        dadoscargapormesobj.d01 = dadosdias(1)
        dadoscargapormesobj.d02 = dadosdias(2)
        dadoscargapormesobj.d03 = dadosdias(3)
        dadoscargapormesobj.d04 = dadosdias(4)
        dadoscargapormesobj.d05 = dadosdias(5)
        dadoscargapormesobj.d06 = dadosdias(6)
        dadoscargapormesobj.d07 = dadosdias(7)
        dadoscargapormesobj.d08 = dadosdias(8)
        dadoscargapormesobj.d09 = dadosdias(9)
        dadoscargapormesobj.d10 = dadosdias(10)
        dadoscargapormesobj.d11 = dadosdias(11)
        dadoscargapormesobj.d12 = dadosdias(12)
        dadoscargapormesobj.d13 = dadosdias(13)
        dadoscargapormesobj.d14 = dadosdias(14)
        dadoscargapormesobj.d15 = dadosdias(15)
        dadoscargapormesobj.d16 = dadosdias(16)
        dadoscargapormesobj.d17 = dadosdias(17)
        dadoscargapormesobj.d18 = dadosdias(18)
        dadoscargapormesobj.d19 = dadosdias(19)
        dadoscargapormesobj.d20 = dadosdias(20)
        dadoscargapormesobj.d21 = dadosdias(21)
        dadoscargapormesobj.d22 = dadosdias(22)
        dadoscargapormesobj.d23 = dadosdias(23)
        dadoscargapormesobj.d24 = dadosdias(24)
        dadoscargapormesobj.d25 = dadosdias(25)
        dadoscargapormesobj.d26 = dadosdias(26)
        dadoscargapormesobj.d27 = dadosdias(27)
        dadoscargapormesobj.d28 = dadosdias(28)
        dadoscargapormesobj.d29 = dadosdias(29)
        dadoscargapormesobj.d30 = dadosdias(30)
        dadoscargapormesobj.d31 = dadosdias(31)
        dadoscargapormesobj.mes = mes
        dadoscargapormesobj.ano = ano
        dadoscargapormesobj.cargahoraria = lblcodigo.Text
        dadoscargapormesobj.codigogerado = codigogeradomes
        ' The status bar changes only when the data call returns True; a False result leaves the
        ' status text unchanged.
        If tipo = 0 Then
            If dadoscargapormes.Atualizarcargaporms(dadoscargapormesobj, tipobasedados, ConexaoClienteCrypt) = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Escala Alterada Com Sucesso!"
            End If
        Else
            If dadoscargapormes.Gravarcargaporms(dadoscargapormesobj, tipobasedados, ConexaoClienteCrypt) = True Then
                FrmTelaPrincipal.StatusServidor.Text = "Escala Gravada Com Sucesso!"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets every day slot to "XXXX" and the calendar, rebuilds the month key, loads the stored
    ''' record if listaescalapormes has that key, and then marks holidays for the month.
    ''' </summary>
    Public Sub verificaescalames(ByVal mes As Integer, ByVal ano As Integer, ByVal codigocarga As String)
        'Verifica se existe escala mensal gerada pelo assistente:
        'Preenche calendário
        calendario.ResetDateInfo()
        Dim c2 As Integer
        For c2 = 1 To 31
            dadosdias(c2) = "XXXX"
        Next
        ' The year is not padded here, so the key matches the padded keys used elsewhere only for
        ' four-digit years.
        lblcodigoescalapormes.Text = Format(mes, "0#") & ano & lblcodigo.Text
        calendario.ResetDateInfo()
        If Verificasecodigocargapormesexistenalista(lblcodigoescalapormes.Text, listaescalapormes) = True Then
            preenchedadoscargapormes(lblcodigoescalapormes.Text)
        Else
            calendario.ResetDateInfo()
        End If
        Preenchecalendarioferiados(mes, ano, calendario)
    End Sub

    ''' <summary>
    ''' Loads one stored month record into dadosdias and paints it on the calendar. If nothing is
    ''' found, all slots become "XXXX" and the calendar only selects the first day of the month,
    ''' taken from the key.
    ''' </summary>
    Public Sub preenchedadoscargapormes(ByVal codigocargaporme As String)
        Dim temp(31) As String
        Dim mestmp As String = ""
        Dim anotmp As String = ""
        Try
            Dim dadoscargahoraria As New List(Of String)
            dadoscargahoraria = classebuscacargapormes.Retornadadoscargapormesviacodigogerado(codigocargaporme, tipobasedados, ConexaoClienteCrypt)
            Dim c6 As Integer
            If dadoscargahoraria.Count = 0 Then
                calendario.ResetDateInfo()
                For c6 = 1 To 31
                    dadosdias(c6) = "XXXX"
                Next
                Dim p1 As String = "01" & "/" & Mid(codigocargaporme, 1, 2) & "/" & Mid(codigocargaporme, 3, 4)
                If IsDate(p1) Then
                    calendario.SelectDate(CDate(p1))
                End If
                Exit Sub
            End If
            Dim c5 As Integer
            ' The list is read as one flat record: items 0 to 30 are the day codes, 31 the month,
            ' 32 the year and 34 the generated key. Exit For means only c5 = 0 is used, so these
            ' offsets are absolute.
            For c5 = 0 To dadoscargahoraria.Count - 1
                mestmp = (dadoscargahoraria.Item(c5 + 31)) 'Mês
                anotmp = (dadoscargahoraria.Item(c5 + 32)) 'Ano
                For c6 = 0 To 30
                    temp(c6) = (dadoscargahoraria.Item(c6))
                    dadosdias(c6 + 1) = temp(c6)
                    ' Each day is painted with the colour that listahorariostmp gives for its
                    ' code.
                    Dim manual As System.Drawing.Color = ColorTranslator.FromHtml(Retornacorhorariosnalistahorario(temp(c6), listahorariostmp))
                    Dim p1 As String = Str(c6 + 1) & "/" & mestmp & "/" & anotmp
                    ' A day that is not a valid date for the month is still copied into dadosdias
                    ' but is not painted.
                    If IsDate(p1) Then
                        selecionadiacalendario(calendario, CDate(p1), manual, temp(c6), 0)
                    End If
                Next
                lblcodigoescalapormes.Text = dadoscargahoraria.Item(c5 + 34)
                Exit For
            Next
            Preenchelistaferiadosmes(mestmp, anotmp, listaferiados, calendario)
            FrmTelaPrincipal.StatusServidor.Text = "Escala Carregada com Sucesso!"
        Catch ex As Exception
            ' Only the first 100 characters of the error text are shown.
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar Carga por Mês... " & Mid(Err.Description, 1, 100)
        End Try
    End Sub

    Private Sub calendario_MonthChanged(ByVal sender As Object, ByVal e As Pabo.Calendar.MonthChangedEventArgs) Handles calendario.MonthChanged
        ' Skipped while carregandocondicoes is set, so loading the form does not trigger one
        ' reload per month change.
        If carregandocondicoes = True Then Exit Sub
        verificaescalames(e.Month, e.Year, lblcodigo.Text)
    End Sub

    Public Sub carregacombosperiodo()
        preenchecomboano(comboano3)
        preenchecombomes(combomes3)
        'Comeca pelo mês e ano Atual do sistema
        comboano3.Text = Now.Year
        ' Uses index month - 1 to match the + 1 in cmdgeraescala.
        combomes3.SelectedIndex = Now.Month - 1
    End Sub

    Private Sub calendario_DayClick(ByVal sender As Object, ByVal e As Pabo.Calendar.DayClickEventArgs) Handles calendario.DayClick
        diaclicado(False)
    End Sub

    ''' <summary>
    ''' Updates the first selected calendar day and saves the whole month at once. Clicking day 9 of
    ''' month 3 with lblch "0002" puts "0002" in dadosdias(9) and saves under the key "03",
    ''' four-digit year and lblcodigo.
    ''' </summary>
    Private Sub diaclicado(ByVal duploclique As Boolean)
        lblclique.Visible = False
        epErro.Clear()
        ' On a single click, any code other than "0000" requires a selection in listach; without
        ' one, the error shows on both controls and nothing changes.
        If duploclique = False And lblch.Text <> "0000" Then
            If listach.SelectedItems.Count = 0 Then
                epErro.SetError(lblch, "Selecione CH Válido na Lista de Horários Cadastrados!")
                epErro.SetError(listach, "Selecione CH Válido na Lista de Horários Cadastrados!")
                Exit Sub
            End If
        End If
        Try
            If calendario.SelectedDates.Count > 0 Then
                Lblstatusescala.Text = "Alterando Escala Mensal"
                Dim dataaqui As Date
                Dim cor As System.Drawing.Color
                dataaqui = calendario.SelectedDates(0).Date
                Dim mestmp, anotmp As Integer
                mestmp = Format(dataaqui, "MM")
                anotmp = Format(dataaqui, "yyyy")
                lblcodigoescalapormes.Text = Format(mestmp, "0#") & Format(anotmp, "000#") & lblcodigo.Text
                cor = piccor.BackColor
                ' A single click, or the "0000" code, paints the day with piccor's colour; a
                ' double click with any other code clears the day to white "XXXX" and resets lblch
                ' and piccor to match.
                If duploclique = False Or lblch.Text = "0000" Then
                    selecionadiacalendario(calendario, dataaqui, cor, lblch.Text, 0)
                Else
                    lblch.Text = "XXXX"
                    piccor.BackColor = Color.White
                    selecionadiacalendario(calendario, dataaqui, Color.White, "XXXX", 4)
                End If
                dataaqui = calendario.SelectedDates(0).Date
                mestmp = Format(dataaqui, "MM")
                anotmp = Format(dataaqui, "yyyy")
                Dim diatmp As Integer
                diatmp = Format(dataaqui, "dd")

                ' This runs after the branch above, so a cleared day stores "XXXX" in its slot.
                dadosdias(diatmp) = lblch.Text

                ' Insert or update is chosen by whether the month key is already in
                ' listaescalapormes, as in schedule generation.
                If Verificasecodigocargapormesexistenalista(lblcodigoescalapormes.Text, listaescalapormes) = False Then
                    Gravarcargaporme(1, Format(mestmp, "0#"), anotmp)
                Else
                    Gravarcargaporme(0, Format(mestmp, "0#"), anotmp)
                End If
            End If
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "ERRO:" & Err.Description
        End Try

    End Sub

    Private Sub Lblstatusescala_Click(sender As Object, e As EventArgs) Handles Lblstatusescala.Click

    End Sub

End Class
