' Computes workday figures for an attendance report: it reads punch times and schedules from
' either a MySQL or a SQL Server database, chosen on each call by FuncoesGerais.tipobasedados
' being "2", and turns them into expected hours, night-shift minutes, absences and tolerance
' checks. retornadadoshorarios loads one schedule code's row into a ListViewItem, and
' retornasomasertrabalhadachnovo reads its columns 1–4 to get the expected hours.
' analisatempotrabalhado and retornadiasemfaltanoperiodo both go through that pair by way of the
' form's shared listach control. Times travel as "HH:mm:ss" strings that are added with
' Relatorios.somahoras. Several methods also write form state (tudook, listadatasch,
' strdiasemferias, lbltempodiafalta) that callers read afterwards.
Imports MySqlConnector

Partial Public Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the latest "HH:mm" time among the inseridos rows for the employee on the day before
    ''' datamarcada, or Nothing when there are none or the query fails. Only one of the two
    ''' connections built below is opened, depending on tipobasedados, and both are disposed in
    ''' Finally.
    ''' </summary>
    Public Function retornamaiormarcacaoinseridododia(ByVal datamarcada As Date, ByVal codigofuncionario As String) As String
        Dim maiormarcacao As String
        Dim datapontuacao As String = Format(datamarcada.AddDays(-1), "dd/MM/yyyy")
        ' The fixed date marks "nothing found yet". A time-only string converts to a Date on a
        ' different day, so the first row always replaces it.
        Dim menorhora As DateTime = "01/01/2012"
        Dim sql As String = "SELECT hora FROM inseridos where codigofuncionario = @codigofuncionario and data = @data"
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim strhora As String = "01/01/2012"
        Dim con As New SqlClient.SqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim comm As New SqlClient.SqlCommand(sql, con)

        Dim cont As New MySqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim commm As New MySqlCommand(sql, cont)
        comm.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, String.Empty))
        comm.Parameters.AddWithValue("@data", datapontuacao)
        commm.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, String.Empty))
        commm.Parameters.AddWithValue("@data", datapontuacao)

        Try
            If FuncoesGerais.tipobasedados = "2" Then
                commm.CommandText = sql
                commm.Connection = cont

                Dim da = New MySqlConnector.MySqlDataAdapter(commm)
                cont.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                cont.Close()
            Else

                comm.CommandText = sql
                comm.Connection = con
                Dim da As New SqlClient.SqlDataAdapter(comm)
                con.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If

            For Each Dr As DataRow In dt.Rows
                Dim lvi As New ListViewItem
                strhora = Dr.Item("hora").ToString
                ' Stored times may be "HH:mm", so they are padded to "HH:mm:ss" before conversion,
                ' e.g. "17:45" becomes "17:45:00".
                If strhora <> "" And strhora.Length = 5 Then
                    strhora = strhora & ":00"
                End If
                If menorhora = "01/01/2012" Then
                    menorhora = strhora
                Else
                    ' Despite its name, menorhora keeps the greater time, so after the loop it
                    ' holds the last mark of that day.
                    If strhora > menorhora Then
                        menorhora = strhora
                    End If
                End If
            Next
            ' If the value still equals the marker, no rows came back, and the caller gets Nothing
            ' instead of a time.
            If menorhora <> "01/01/2012" Then
                maiormarcacao = Format(menorhora, "HH:mm")
            Else
                maiormarcacao = Nothing
            End If

        Catch ex As Exception
            ' Any failure, including a hora value that cannot be read as a time, yields Nothing,
            ' just like an empty result.
            maiormarcacao = Nothing
        Finally
            cont.Dispose()
            con.Dispose()
        End Try
        Return maiormarcacao
    End Function



    ''' <summary>
    ''' Walks each day from datainicial to datafinal inclusive and returns a ListBox of the dates
    ''' that have a working schedule but no inserted or original marks, no holiday and no vacation.
    ''' Along the way it totals the expected hours of those days into lbltempodiafalta, appends
    ''' vacation dates to strdiasemferias and rebuilds listadatasch with one row per day. Callers
    ''' read those form controls afterwards.
    ''' </summary>
    Private Function retornadiasemfaltanoperiodo(ByVal datainicial As Date, ByVal datafinal As Date, ByVal codigofuncionario As String, ByVal cargahoraria As String, ByVal listachcompletacargashorarias As List(Of String), ByVal listaferiascompleta As List(Of String), ByVal listaferiadosdoperido As List(Of String)) As ListBox
        Dim contadiasemfaltanoperiodo As Integer = 0
        Dim taempofaltanodia As String = "00:00:00"
        Dim listadiasemfalta As New ListBox
        listadiasemfalta.Items.Clear()
        listadatasch.Items.Clear()
        ' The loop stops only when the date reaches the day after datafinal, so datainicial must
        ' not be later than datafinal.
        While datainicial <> datafinal.AddDays(1)
            Dim ch = Relatorios.Retornachdodianalista(datainicial, cargahoraria, listachcompletacargashorarias)
            Dim blnestaempeiodoferias As Boolean = Relatorios.VerificasedataeFERIASnalista(datainicial, listaferiascompleta, codigofuncionario)
            Dim blndiaeferiado As Boolean = False
            Dim blnpassadoaqui As Boolean = Relatorios.Verificasedataeferiadonalista(datainicial, listaferiadosdoperido)
            ' With the holiday option checked, a holiday becomes a day off ("0000"). Unchecked,
            ' the day keeps its schedule, but blndiaeferiado still keeps it out of the absence
            ' count below.
            If blnpassadoaqui = True Then
                If chkconsideraferiado.Checked = True Then
                    ch = "0000"
                End If
                blndiaeferiado = True
            End If
            ' "0000", "XXXX" and "" all mean the day has no working schedule.
            If ch <> "0000" And ch <> "XXXX" And ch <> "" Then
                ' A day counts as absent only if both mark tables return nothing for it, and a
                ' failed query in either check also returns False here.
                If verificaseexistemarcacaoinseridonodia(codigofuncionario, datainicial) = False Then
                    If verificaseexistemarcacaooriginalnodia(codigofuncionario, datainicial) = False AndAlso blndiaeferiado = False Then
                        If blnestaempeiodoferias = False Then
                            contadiasemfaltanoperiodo = contadiasemfaltanoperiodo + 1
                            listadiasemfalta.Items.Add(datainicial)
                            Dim temposalvo As String = "00:00:00"
                            ' listach is reused, so it is cleared so that
                            ' retornasomasertrabalhadachnovo reads only this day's schedule row.
                            ' qualjornada 0 asks for both periods summed.
                            If ch > 0 And ch <> "" And ch <> "XXXX" Then
                                listach.Items.Clear()
                                listach.Items.Add(retornadadoshorarios(ch))
                                temposalvo = retornasomasertrabalhadachnovo(listach, ch, 0)
                                taempofaltanodia = Relatorios.somahoras(taempofaltanodia, temposalvo)
                                ' When somahoras returns a value containing ".", it is passed
                                ' through convertetempototalemhoras before the next addition; the
                                ' same pattern recurs throughout this file.
                                If InStr(taempofaltanodia, ".") > 0 Then
                                    taempofaltanodia = Relatorios.convertetempototalemhoras(taempofaltanodia)
                                End If
                            End If
                        Else
                            ' Vacation workdays are gathered into comma-separated text, and a line
                            ' break is inserted when the text is exactly 130, 252 or 372
                            ' characters long. For example, eleven "dd/MM/yyyy" dates joined by ",
                            ' " make exactly 130.
                            If strdiasemferias.Trim = "" Then
                                strdiasemferias = Format(datainicial, "dd/MM/yyyy")
                            Else
                                If strdiasemferias.Length = 130 Or strdiasemferias.Length = 252 Or strdiasemferias.Length = 372 Then
                                    strdiasemferias = strdiasemferias & vbNewLine
                                End If
                                strdiasemferias = strdiasemferias & ", " & Format(datainicial, "dd/MM/yyyy")
                            End If
                        End If
                    End If
                Else
                    If blndiaeferiado = True Then
                        If chkconsideraferiado.Checked = True Then
                            ch = "0000"
                        End If
                    End If
                End If
            Else
                ' Vacation days without a working schedule are listed too, but here the Date is
                ' appended through VB's implicit conversion to string rather than Format.
                If blnestaempeiodoferias = True Then
                    If strdiasemferias.Trim = "" Then
                        strdiasemferias = datainicial
                    Else
                        If strdiasemferias.Length = 130 Or strdiasemferias.Length = 252 Or strdiasemferias.Length = 372 Then
                            strdiasemferias = strdiasemferias & vbNewLine
                        End If
                        strdiasemferias = strdiasemferias & ", " & datainicial
                    End If
                End If
            End If
            ' Every day gets a listadatasch row holding the date and schedule code, and vacation
            ' days are recorded as "0000" whatever their schedule.
            If blnestaempeiodoferias = False Then
                Dim obi As New ListViewItem
                obi.Text = Format(datainicial, "dd/MM/yyyy")
                obi.SubItems.Add(ch)
                listadatasch.Items.Add(obi)
            Else
                Dim obi As New ListViewItem
                obi.Text = Format(datainicial, "dd/MM/yyyy")
                obi.SubItems.Add("0000")
                listadatasch.Items.Add(obi)
            End If
            datainicial = datainicial.AddDays(1)
        End While
        ' Shows the summed expected hours of all absent days, e.g. two absences on an eight-hour
        ' schedule give sixteen hours.
        lbltempodiafalta.Text = taempofaltanodia
        Return listadiasemfalta
    End Function


    ''' <summary>
    ''' Returns the part of the interval from dtentrada to dtsaida that falls inside the 22:00–05:00
    ''' night window, as hours text. It moves the entry up to 22:00 or cuts the exit down to 05:00
    ''' as each case needs, then measures what remains.
    ''' </summary>
    Private Function retornatempoadicionanoturno(ByVal dtentrada As Date, ByVal dtsaida As Date) As String
        Dim entradatoString As String = Format(dtentrada, "HH:mm:ss")
        Dim saidatoString As String = Format(dtsaida, "HH:mm:ss")
        ' Time-only strings convert to Dates on one fixed day, so the comparisons below look only
        ' at clock time, and the string literals they are compared with convert the same way.
        Dim entradatoDate As Date = entradatoString
        Dim saidatoDate As Date = saidatoString
        ' datadiferente is True when both ends fall on the same calendar date and False when they
        ' differ.
        Dim datadiferente As Boolean = True
        If Format(dtentrada, "dd/MM/yyyy") = Format(dtsaida, "dd/MM/yyyy") Then
            datadiferente = True
        Else
            datadiferente = False
        End If
        If datadiferente = False Then
            ' For an overnight interval, an entry at or after 22:00 stays and an earlier one moves
            ' to 22:00, while an exit at or after 05:00 is cut to 05:00 of the exit date. For
            ' example, 20:00 to 06:00 the next day becomes 22:00–05:00, which is 420 minutes.
            Select Case entradatoDate
                Case Is >= "22:00:00"
                    Select Case saidatoDate
                        Case Is >= "05:00:00"
                            dtsaida = Format(dtsaida, "dd/MM/yyyy") & " 05:00:00"
                        Case Is < "05:00:00"
                    End Select
                Case Is < "22:00:00"
                    Select Case saidatoDate
                        Case Is >= "05:00:00"
                            dtentrada = Format(dtentrada, "dd/MM/yyyy") & " 22:00:00"
                            dtsaida = Format(dtsaida, "dd/MM/yyyy") & " 05:00:00"
                        Case Is < "05:00:00"
                            dtentrada = Format(dtentrada, "dd/MM/yyyy") & " 22:00:00"
                    End Select
            End Select
        Else
            ' A same-day interval starting after 05:00 that ends by 22:00 has no night time, so
            ' zero is returned. Otherwise its start moves up to 22:00, e.g. 18:00–23:30 keeps
            ' 22:00–23:30, which is 90 minutes.
            If entradatoDate > "05:00:00" Then
                If saidatoDate <= "22:00:00" Then
                    Return "00:00:00"
                End If
                If entradatoDate <= "22:00:00" Then
                    dtentrada = Format(dtentrada, "dd/MM/yyyy") & " 22:00:00"
                End If
            ElseIf entradatoDate > "05:00:00" AndAlso entradatoDate <= "22:00:00" Then
                dtentrada = Format(dtentrada, "dd/MM/yyyy") & " 22:00:00"
            End If
            ' A same-day exit between 05:00 and 22:00 is cut to 05:00, e.g. 01:00–08:00 keeps
            ' 01:00–05:00, which is 240 minutes.
            If saidatoDate >= "05:00:00" Then
                If saidatoDate <= "22:00:00" Then
                    dtsaida = Format(dtsaida, "dd/MM/yyyy") & " 05:00:00"
                End If
            ElseIf saidatoDate > "05:00:00" AndAlso saidatoDate <= "22:00:00" Then
                Return "00:00:00"
            End If
        End If
        ' The adjusted ends were rebuilt from "dd/MM/yyyy HH:mm:ss" text, so they are read back
        ' using the current culture's date order.
        Dim d1 As Date = dtentrada
        Dim d2 As Date = dtsaida
        Dim span As TimeSpan = New TimeSpan()
        span = d2.Subtract(d1)
        ' minutosemhoras turns the minute count into text. A result shorter than six characters is
        ' taken as hours:minutes and gets ":00" seconds appended.
        Dim total As String = FuncoesGerais.minutosemhoras(span.TotalMinutes)
        If total.Length < 6 Then
            total = total & ":00"
        End If

        Return total
    End Function

    ''' <summary>
    ''' Returns the expected hours for schedule ch: the first period, the second, or both, according
    ''' to qualjornada. It also sets the form's tudook to False when somatrabalhada falls below that
    ''' amount or exceeds it by more than the txtlimitetempo tolerance.
    ''' </summary>
    Public Function analisatempotrabalhado(ByVal data As String, ByVal ch As String, ByVal somatrabalhada As String, ByVal qualjornada As Integer) As String
        '### Variavel a ser retornada
        Dim temposalvo As String = "00:00:00"
        Dim temposalvomais As String = "00:00:00"
        Dim cahoraria As String
        ' tudook starts True on every call, so a "0000", "" or "XXXX" code returns zero and leaves
        ' it True.
        tudook = True
        listach.Items.Clear()
        If ch = "0000" Then
            temposalvomais = "00:00:00"
            temposalvo = "00:00:00"
        Else
            If ch <> "" And ch <> "XXXX" Then
                Dim lvch As ListViewItem = retornadadoshorarios(ch)
                ' A code that is not found in horarios leaves listach empty, and
                ' retornasomasertrabalhadachnovo then returns "00:00:00".
                If lvch IsNot Nothing Then listach.Items.Add(lvch)
                temposalvo = retornasomasertrabalhadachnovo(listach, ch, qualjornada)
                temposalvomais = temposalvo
                ' The tolerance box holds "HH:mm". Anything that does not parse as a time resets
                ' both the value used and the box itself to two hours.
                Dim STRformatacao As String = txtlimitetempo.Text & ":00"
                If IsDate(STRformatacao) = False Then
                    STRformatacao = "02:00:00"
                    txtlimitetempo.Text = "02:00"
                End If
                temposalvomais = Relatorios.somahoras(temposalvomais, STRformatacao)
                If InStr(temposalvomais, ".") > 0 Then
                    temposalvomais = Relatorios.convertetempototalemhoras(temposalvomais)
                End If
                ' The checks below compare the times as digit strings with colons removed, so the
                ' ordering is lexical and holds only while both strings have the same width. For
                ' example, a worked "09:30" gives "093000", which falls between the 08:00:00
                ' schedule ("080000") and the schedule plus the 02:00 limit ("100000"), so both
                ' checks pass.
                cahoraria = somatrabalhada
                ' A value of five characters or fewer ("HH:mm") gets seconds appended so it
                ' matches temposalvo's form.
                If cahoraria.Length <= 5 Then
                    cahoraria = cahoraria & ":00"
                End If
                '### VERIFICA SE HORAS TRABALHADAS MENORES QUE AS HORAS PERMITIDAS
                If cahoraria.Replace(":", "") > temposalvomais.Replace(":", "") Then
                    tudook = False
                End If
                '### VERIFICA SE HORAS TRABALHADAS MENORES QUE AS HORAS DE CH
                If cahoraria.Replace(":", "") < temposalvo.Replace(":", "") Then
                    tudook = False
                End If
            End If
        End If
        Return temposalvo
    End Function


    ''' <summary>
    ''' Sums column 6 of every row in listView, read as "HH:mm" with seconds appended, and returns
    ''' the total as hours text; an empty list gives "00:00:00". Every row needs at least seven
    ''' columns, because an index error is not caught here.
    ''' </summary>
    Private Function retornatempototalnoturnonalista(ByVal listView As ListView) As String
        Dim retornoagora As String = "00:00:00"
        Dim x As Integer = 0
        Dim newItem As ListViewItem
        For x = 0 To listView.Items.Count - 1
            newItem = New ListViewItem
            Dim tempagora As String = listView.Items(x).SubItems(6).Text
            tempagora = tempagora & ":00"
            retornoagora = Relatorios.somahoras(retornoagora, tempagora)
            If InStr(retornoagora, ".") > 0 Then
                retornoagora = Relatorios.convertetempototalemhoras(retornoagora)
            End If
        Next
        ' A total containing "-" is reported as zero instead of as a negative amount.
        If InStr(retornoagora, "-") > 0 Then
            retornoagora = "00:00:00"
        End If
        Return retornoagora
    End Function

    ''' <summary>
    ''' Looks up schedule code ch in horarios and returns the first matching row as a ListViewItem
    ''' laid out as code, entrada01, saida01, entrada02, saida02. That is the column order
    ''' retornasomasertrabalhadachnovo reads. No match or an error gives Nothing, and an error also
    ''' shows a status message.
    ''' </summary>
    Public Function retornadadoshorarios(ByVal ch As String) As ListViewItem
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim sql As String = "SELECT * FROM horarios WHERE CH = @ch"
        Dim lv As ListViewItem
        Dim entrada02 As String = String.Empty
        '#### Funcoes conexao
        Dim con As New SqlClient.SqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim comm As New SqlClient.SqlCommand(sql, con)

        Dim cont As New MySqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim commm As New MySqlCommand(sql, cont)
        comm.Parameters.AddWithValue("@ch", If(ch, String.Empty))
        commm.Parameters.AddWithValue("@ch", If(ch, String.Empty))
        Try
            If FuncoesGerais.tipobasedados = "2" Then
                commm.CommandText = sql
                commm.Connection = cont

                Dim da = New MySqlConnector.MySqlDataAdapter(commm)
                cont.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                cont.Close()
            Else

                comm.CommandText = sql
                comm.Connection = con
                Dim da As New SqlClient.SqlDataAdapter(comm)
                con.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            If dt.Rows.Count = 0 Then Return Nothing
            For Each Dr As DataRow In dt.Rows
                lv = New ListViewItem
                lv.Text = Dr.Item("ch").ToString
                lv.SubItems.Add(Dr.Item("entrada01").ToString)
                lv.SubItems.Add(Dr.Item("saida01").ToString)
                entrada02 = Dr.Item("entrada02").ToString
                ' A second-period value that is blank once colons are removed is stored as a
                ' single space. retornasomasertrabalhadachnovo later trims that to ":00" and
                ' treats it as no second period.
                If entrada02.Replace(":", "").Trim <> "" Then
                    lv.SubItems.Add(entrada02)
                Else
                    lv.SubItems.Add(" ")
                End If
                entrada02 = Dr.Item("saida02").ToString
                If entrada02.Replace(":", "").Trim <> "" Then
                    lv.SubItems.Add(entrada02)
                Else
                    lv.SubItems.Add(" ")
                End If

                ' Only the first row is used, even if several rows share the code.
                Return lv
            Next
            Return Nothing
        Catch ex As Exception
            ' DoEvents lets the status label repaint before the method returns.
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Retornar Dados do CH :" & ch
            FuncoesGerais.DoEvents()
            Return Nothing
        Finally
            cont.Dispose()
            con.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Computes the expected working time of the schedule in listach's first row, taking the first
    ''' period from columns 1–2 and the optional second period from columns 3–4, each as "HH:mm:ss".
    ''' qualjornada 1 returns the first period, 2 returns the second, and any other value returns
    ''' their sum.
    ''' </summary>
    Public Function retornasomasertrabalhadachnovo(ByVal listach As ListView, ByVal ch As String, ByVal qualjornada As Integer) As String
        Dim tempocompletojornadasemintervalo As String
        Dim arrayhorarios(3) As String
        Dim tempowhole As String
        Dim calculodecargahoraria As String = "00:00:00"
        Dim calculodecargahorariaadicional As String = "00:00:00"
        If listach.Items.Count = 0 Then
            Return "00:00:00"
        End If
        ' Each column is "HH:mm", and appending ":00" yields "HH:mm:ss". An empty column becomes
        ' ":00", or "::00" for a lone colon, and the checks below read both as missing.
        tempowhole = listach.Items(0).SubItems(1).Text & ":00"
        arrayhorarios(0) = tempowhole
        tempowhole = listach.Items(0).SubItems(2).Text & ":00"
        arrayhorarios(1) = tempowhole
        tempowhole = listach.Items(0).SubItems(3).Text & ":00"
        arrayhorarios(2) = tempowhole
        tempowhole = listach.Items(0).SubItems(4).Text & ":00"
        arrayhorarios(3) = tempowhole
        If arrayhorarios(2).Trim = "::00" Or arrayhorarios(2).Trim = ":00" Then
            arrayhorarios(2) = ""
        End If
        If arrayhorarios(3).Trim = "::00" Or arrayhorarios(3).Trim = ":00" Then
            arrayhorarios(3) = ""
        End If
        ' If ch is empty, both periods stay at zero, and every qualjornada value returns
        ' "00:00:00".
        If ch <> "" Then
            ' Times are placed on today's date only so they can be subtracted; the date itself
            ' does not affect the result.
            Dim primeiraentrada As Date = Format(Now, "dd/MM/yyyy") & " " & arrayhorarios(0)
            Dim primeirasaida As Date = Format(Now, "dd/MM/yyyy") & " " & arrayhorarios(1)
            ' Equal entry and exit times are read as a full 24-hour period and returned at once,
            ' before qualjornada is considered.
            If primeirasaida = primeiraentrada Then
                Return "24:00:00"
            End If
            ' An exit earlier than the entry means the period crosses midnight, so 22:00–06:00
            ' counts as 480 minutes.
            If primeirasaida < primeiraentrada Then
                primeirasaida = primeirasaida.AddDays(1)
            End If
            Dim d1 As Date = primeiraentrada
            Dim d2 As Date = primeirasaida
            Dim span As TimeSpan = New TimeSpan()
            span = d2.Subtract(d1)
            Dim total As String = FuncoesGerais.minutosemhoras(span.TotalMinutes)
            calculodecargahoraria = total & ":00"
            ' The second period counts only when both its entry and its exit are present;
            ' otherwise it stays "00:00:00".
            If arrayhorarios(2) <> "" And arrayhorarios(3) <> "" Then
                Dim segundaentrada As Date = Format(Now, "dd/MM/yyyy") & " " & arrayhorarios(2)
                Dim segundasaida As Date = Format(Now, "dd/MM/yyyy") & " " & arrayhorarios(3)
                If segundasaida < segundaentrada Then
                    segundasaida = segundasaida.AddDays(1)
                End If
                Dim ab1 As Date = segundaentrada
                Dim ab2 As Date = segundasaida
                Dim span2 As TimeSpan = New TimeSpan()
                span2 = ab2.Subtract(ab1)
                Dim total2 As String = FuncoesGerais.minutosemhoras(span2.TotalMinutes)
                calculodecargahorariaadicional = total2 & ":00"
            End If
        End If
        ' Cases 1 and 2 return a single period, and other values fall through to the sum below.
        ' For example, 08:00–12:00 and 13:00–17:00 give 240 minutes each and eight hours combined
        ' through Relatorios.somahoras.
        Select Case qualjornada
            Case 1
                Return calculodecargahoraria
            Case 2
                Return calculodecargahorariaadicional
        End Select

        If calculodecargahorariaadicional <> "00:00:00" Then
            tempocompletojornadasemintervalo = Relatorios.somahoras(calculodecargahoraria, calculodecargahorariaadicional)
        Else
            tempocompletojornadasemintervalo = calculodecargahoraria
        End If
        Return tempocompletojornadasemintervalo
    End Function

    ''' <summary>
    ''' Returns the earliest "HH:mm" time among the originals rows for the employee on the day after
    ''' datamarcada, or Nothing when there are none or the query or a conversion fails. It uses the
    ''' same marker and padding scheme as retornamaiormarcacaoinseridododia.
    ''' </summary>
    Public Function retornamenormarcacaooriginaldodia(ByVal datamarcada As Date, ByVal codigofuncionario As String) As String
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim datapontuacao As String = Format(datamarcada.AddDays(1), "dd/MM/yyyy")
        Dim menorhora As DateTime = "01/01/2012"
        Dim strhora As String = "01/01/2012"
        Dim sql As String = "SELECT hora FROM originals where codigofuncionario = @codigofuncionario and data = @data"
        Dim con As New SqlClient.SqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim comm As New SqlClient.SqlCommand(sql, con)

        Dim cont As New MySqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim commm As New MySqlCommand(sql, cont)
        comm.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, String.Empty))
        comm.Parameters.AddWithValue("@data", datapontuacao)
        commm.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, String.Empty))
        commm.Parameters.AddWithValue("@data", datapontuacao)

        Try
            If FuncoesGerais.tipobasedados = "2" Then
                commm.CommandText = sql
                commm.Connection = cont

                Dim da = New MySqlConnector.MySqlDataAdapter(commm)
                cont.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                cont.Close()
            Else

                comm.CommandText = sql
                comm.Connection = con
                Dim da As New SqlClient.SqlDataAdapter(comm)
                con.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            For Each Dr As DataRow In dt.Rows
                Dim lvi As New ListViewItem
                strhora = Dr.Item("hora").ToString
                If strhora <> "" And strhora.Length = 5 Then
                    strhora = strhora & ":00"
                End If
                If menorhora = "01/01/2012" Then
                    menorhora = strhora
                Else
                    ' Keeps the earlier time, so the result is the first mark of that day.
                    If strhora < menorhora Then
                        menorhora = strhora
                    End If
                End If
            Next
            If menorhora <> "01/01/2012" Then
                Return Format(menorhora, "HH:mm")
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        Finally
            cont.Dispose()
            con.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns True when inseridos has at least one row for the employee on datamarcada, matched as
    ''' "dd/MM/yyyy" text. A failed query shows a status message and returns False, which callers
    ''' cannot tell apart from a day without marks.
    ''' </summary>
    Public Function verificaseexistemarcacaoinseridonodia(ByVal codigofuncionario As String, ByVal datamarcada As Date) As Boolean
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim sql As String = "SELECT codigo FROM inseridos where data = @data and codigofuncionario = @codigofuncionario"
        Dim con As New SqlClient.SqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim comm As New SqlClient.SqlCommand(sql, con)

        Dim cont As New MySqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim commm As New MySqlCommand(sql, cont)
        comm.Parameters.AddWithValue("@data", Format(datamarcada, "dd/MM/yyyy"))
        comm.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, String.Empty))
        commm.Parameters.AddWithValue("@data", Format(datamarcada, "dd/MM/yyyy"))
        commm.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, String.Empty))
        Try
            If FuncoesGerais.tipobasedados = "2" Then

                commm.CommandText = sql
                commm.Connection = cont

                Dim da = New MySqlConnector.MySqlDataAdapter(commm)
                cont.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                cont.Close()
            Else

                comm.CommandText = sql
                comm.Connection = con
                Dim da As New SqlClient.SqlDataAdapter(comm)
                con.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            If dt.Rows.Count = 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Verificar se Existe Marcação no dia... Verifique sua Conexão."
            Return False
        Finally
            cont.Dispose()
            con.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Runs the same check against originals. On failure, the status message includes up to the
    ''' first 100 characters of the error description, and False is returned.
    ''' </summary>
    Public Function verificaseexistemarcacaooriginalnodia(ByVal codigofuncionario As String, ByVal datamarcada As Date) As Boolean
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim sql As String = "SELECT codigo FROM originals where data = @data and codigofuncionario = @codigofuncionario"
        Dim con As New SqlClient.SqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim comm As New SqlClient.SqlCommand(sql, con)

        Dim cont As New MySqlConnection(FuncoesGerais.ConexaoClienteCrypt)
        Dim commm As New MySqlCommand(sql, cont)
        comm.Parameters.AddWithValue("@data", Format(datamarcada, "dd/MM/yyyy"))
        comm.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, String.Empty))
        commm.Parameters.AddWithValue("@data", Format(datamarcada, "dd/MM/yyyy"))
        commm.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, String.Empty))

        Try
            If FuncoesGerais.tipobasedados = "2" Then

                commm.CommandText = sql
                commm.Connection = cont

                Dim da = New MySqlConnector.MySqlDataAdapter(commm)
                cont.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                cont.Close()
            Else

                comm.CommandText = sql
                comm.Connection = con
                Dim da As New SqlClient.SqlDataAdapter(comm)
                con.Open()
                da.Fill(ds)
                dt = ds.Tables(0)
                con.Close()
            End If
            If dt.Rows.Count = 0 Then Return False
            Return True
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Verificar Original do dia" & Mid(Err.Description, 1, 100)
            Return False
        Finally
            cont.Dispose()
            con.Dispose()
        End Try
    End Function

End Class
