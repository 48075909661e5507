' Builds and cleans the punch list that the journey report form works from, held in the form's
' listahorasmarcadas. Punches are read from the originals and inserted tables, from MySQL when
' tipobasedados is "2" and from SQL Server otherwise. Each is filtered to a date range, has its
' same-minute repeats collapsed, and becomes a row keyed by its date and time. Pre-assigned
' interval rows marked "PRE" can then be added, disregarded punches and duplicate times removed,
' and the previous day's last punch or the next day's first punch appended. Every method relies on
' the same column layout: sub-item 1 holds the code or marker, 2 the date, 3 the time and 4 a type
' letter.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MonthCalendar
Imports zalratec
Imports CarbonFind
Imports MySqlConnector
Imports CarbonOffline
Imports System.Net.NetworkInformation
Imports Newtonsoft.Json.Linq
Imports System.Web
Imports [Select].HtmlToPdf
Imports Newtonsoft.Json

Partial Public Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form

#Region "Declaracoes"
#End Region

#Region "Preenchimento listas horas"
    ''' <summary>
    ''' Appends the employee's original punches between datainicio and datafim, both days included,
    ''' as rows typed "O". The row text is a yyyyMMddHHmmss key, so a punch at 08:05 on a given day
    ''' sorts as that day's digits followed by 080500.
    ''' </summary>
    Sub preenchelistahorariosoriginals(listahorarios As Windows.Forms.ListView, codigofuncionario As Integer, datainicio As Date, datafim As Date)
        Dim tabelahorarios As New DataTable
        Dim dset As New DataSet
        ' The query filters only by employee; the date range is applied row by row in the loop
        ' below.
        Dim SQLstring As String = "SELECT hora , data, codigo  FROM originals where codigofuncionario = @codigofuncionario"
        ' Both the SQL Server and the MySQL objects are built from the same connection string, but
        ' only the one that tipobasedados selects is opened.
        Dim SQLconexao As New SqlConnection(ConexaoClienteCrypt)
        Dim sqlcomando As New SqlCommand(SQLstring, SQLconexao)
        sqlcomando.Parameters.AddWithValue("@codigofuncionario", CStr(codigofuncionario))
        Dim mysqlconexao As New MySqlConnection(ConexaoClienteCrypt)
        Dim mysqlcomando As New MySqlCommand(SQLstring, mysqlconexao)
        mysqlcomando.Parameters.AddWithValue("@codigofuncionario", CStr(codigofuncionario))
        Try
            If tipobasedados = "2" Then
                mysqlcomando.CommandText = SQLstring
                mysqlcomando.Connection = mysqlconexao
                mysqlconexao.Open()
                Dim adapter As New MySqlDataAdapter(mysqlcomando)
                adapter.Fill(dset)
                tabelahorarios = dset.Tables(0)
                mysqlconexao.Close()
            Else
                sqlcomando.CommandText = SQLstring
                sqlcomando.Connection = SQLconexao
                SQLconexao.Open()
                Dim adapter As New SqlDataAdapter(sqlcomando)
                adapter.Fill(dset)
                tabelahorarios = dset.Tables(0)
                SQLconexao.Close()
            End If
            ' horaantes and dataantes hold the previous in-range row, in the order the query
            ' returned it, and drive the collapsing of repeated punches.
            Dim horaantes As String = String.Empty
            Dim dataantes As String = String.Empty
            For Each Drow As DataRow In tabelahorarios.Rows
                Dim data As String = Drow("data").ToString
                ' Rows whose data text does not parse as a date are skipped and do not update the
                ' previous-row state.
                If IsDate(data) Then
                    Dim datavb As Date = CType(data, Date)
                    If datavb.Date >= datainicio AndAlso datavb.Date <= datafim Then
                        Dim hora As String = Drow("hora").ToString
                        ' hora is expected as HH:mm; the added ":00" seconds let it parse as a
                        ' time of day.
                        Dim horavb As Date = CType(hora & ":00", Date)
                        ' A comparison is only made against an earlier row with the same date
                        ' text, so the first punch of each day is always kept.
                        If horaantes <> "" And data = dataantes Then
                            Dim horavbantes As Date = CType(horaantes & ":00", Date)
                            ' On the same day, a punch is dropped when it repeats the previous
                            ' time or falls exactly one minute after it. Because the previous time
                            ' is updated even for dropped rows, 08:00, 08:01 and 08:02 collapse to
                            ' 08:00 alone.
                            If hora <> horaantes And horavb <> horavbantes.AddMinutes(1) Then
                                Dim valdata As String = Format(datavb, "yyyyMMdd") & Format(horavb, "HHmmss")
                                Dim ittem2 As New ListViewItem
                                ittem2.Text = valdata
                                ' This column order (code, date, time, type) is the one the
                                ' removal and insertion routines in this file read by index.
                                ittem2.SubItems.Add(Drow("codigo").ToString)
                                ittem2.SubItems.Add(data)
                                ittem2.SubItems.Add(hora)
                                ittem2.SubItems.Add("O")
                                listahorarios.Items.Add(ittem2)
                            End If
                        Else
                            Dim ittem2 As New ListViewItem
                            Dim valdata As String = Format(datavb, "yyyyMMdd") & Format(horavb, "HHmmss")
                            ittem2.Text = valdata
                            ittem2.SubItems.Add(Drow("codigo").ToString)
                            ittem2.SubItems.Add(data)
                            ittem2.SubItems.Add(hora)
                            ittem2.SubItems.Add("O")
                            listahorarios.Items.Add(ittem2)
                        End If
                        horaantes = hora
                        dataantes = data
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure, whether connecting or parsing a row, stops the load and leaves the list
            ' holding whatever rows were already added.
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao carregar lista de marcações inseridas! Verifique sua conexão..."
        Finally
            mysqlconexao.Dispose()
            SQLconexao.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same loading and collapsing as the originals loader, but reads the inserted table, types
    ''' rows "I" and writes the date column reformatted as dd/MM/yyyy rather than as the raw text.
    ''' </summary>
    Sub preenchelistahorariosinseridos(listahorarios As Windows.Forms.ListView, codigofuncionario As Integer, datainicio As Date, datafim As Date)
        Dim tabelahorarios As New DataTable
        Dim dset As New DataSet
        Dim SQLstring As String = "SELECT hora , data, codigo  FROM inseridos where codigofuncionario = @codigofuncionario"
        Dim SQLconexao As New SqlConnection(ConexaoClienteCrypt)
        Dim sqlcomando As New SqlCommand(SQLstring, SQLconexao)
        sqlcomando.Parameters.AddWithValue("@codigofuncionario", CStr(codigofuncionario))
        Dim mysqlconexao As New MySqlConnection(ConexaoClienteCrypt)
        Dim mysqlcomando As New MySqlCommand(SQLstring, mysqlconexao)
        mysqlcomando.Parameters.AddWithValue("@codigofuncionario", CStr(codigofuncionario))
        Try
            If tipobasedados = "2" Then
                mysqlcomando.CommandText = SQLstring
                mysqlcomando.Connection = mysqlconexao
                mysqlconexao.Open()
                Dim adapter As New MySqlDataAdapter(mysqlcomando)
                adapter.Fill(dset)
                tabelahorarios = dset.Tables(0)
                mysqlconexao.Close()
            Else
                sqlcomando.CommandText = SQLstring
                sqlcomando.Connection = SQLconexao
                SQLconexao.Open()
                Dim adapter As New SqlDataAdapter(sqlcomando)
                adapter.Fill(dset)
                tabelahorarios = dset.Tables(0)
                SQLconexao.Close()
            End If
            Dim horaantes As String = String.Empty
            Dim dataantes As String = String.Empty
            For Each Drow As DataRow In tabelahorarios.Rows
                Dim data As String = Drow("data").ToString
                If IsDate(data) Then
                    Dim datavb As Date = CType(data, Date)
                    If datavb.Date >= datainicio AndAlso datavb.Date <= datafim Then
                        Dim hora As String = Drow("hora").ToString
                        Dim horavb As Date = CType(hora & ":00", Date)
                        ' The same-day test still compares the raw data text, even though the
                        ' column shown is the reformatted date.
                        If horaantes <> "" And data = dataantes Then
                            Dim horavbantes As Date = CType(horaantes & ":00", Date)
                            If hora <> horaantes And horavb <> horavbantes.AddMinutes(1) Then
                                Dim valdata As String = Format(datavb, "yyyyMMdd") & Format(horavb, "HHmmss")
                                Dim ittem2 As New ListViewItem
                                ittem2.Text = valdata
                                ittem2.SubItems.Add(Drow("codigo").ToString)
                                ittem2.SubItems.Add(Format(datavb, "dd/MM/yyyy"))
                                ittem2.SubItems.Add(hora)
                                ittem2.SubItems.Add("I")
                                listahorarios.Items.Add(ittem2)
                            End If
                        Else
                            Dim ittem2 As New ListViewItem
                            Dim valdata As String = Format(datavb, "yyyyMMdd") & Format(horavb, "HHmmss")
                            ittem2.Text = valdata
                            ittem2.SubItems.Add(Drow("codigo").ToString)
                            ittem2.SubItems.Add(Format(datavb, "dd/MM/yyyy"))
                            ittem2.SubItems.Add(hora)
                            ittem2.SubItems.Add("I")
                            listahorarios.Items.Add(ittem2)
                        End If
                        horaantes = hora
                        dataantes = data
                    End If
                End If
            Next
        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao carregar lista de marcações inseridas! Verifique sua conexão..."
        End Try
    End Sub
#End Region

#Region "Tratahorarionalista"

    ''' <summary>
    ''' Adds "PRE" rows holding the pre-assigned interval times to listahorasmarcadas. Candidates
    ''' are gathered in a separate ListView during the scan and appended only afterwards, so the
    ''' rows added never enter the loop.
    ''' </summary>
    Private Sub IncluirPreAssinaladosnaLista(codigofuncionario As String, incluiprimeirodia As Boolean, codigopreassinalado As String,
                                             codigocarga As String, listachcompletacargashorarias As List(Of String))
        Dim primeiroloop As Boolean = True
        Dim listapreevento As New ListView

        ' Fills the form's listaintervalos with the two interval times; without option 95 this
        ' single load serves every punch.
        carregalistapreassinaladosgravados(listaintervalos, codigofuncionario, codigopreassinalado)

        ' The count is captured before any row is added.
        Dim total As Integer = listahorasmarcadas.Items.Count
        ' primeiroloop toggles on each punch that has interval rows. With incluiprimeirodia set,
        ' intervals go on the 1st, 3rd, 5th… such punch; without it, on the 2nd, 4th, 6th….
        If Not incluiprimeirodia Then
            primeiroloop = False
        End If
        ' With option 95 on, intervals are reloaded for each punch and kept only when that day's
        ' schedule has a non-blank value at position 5. Otherwise the list stays empty, and that
        ' punch neither adds rows nor flips the toggle.
        Dim mostraintervalointeira As Boolean = Configuracoes.Retorna_opcao_padrao("95", App_Path())
        For I As Integer = 0 To total - 1
            Dim Item As New ListViewItem

            Item = listahorasmarcadas.Items(I)
            If mostraintervalointeira Then
                listaintervalos.Items.Clear()

                If codigopreassinalado <> 0 Then
                    ' Works out the schedule for the punch's date from the date column (sub-item
                    ' 2), the carga code and the full list of schedules.
                    Dim chrelogiocompleta = Relatorios.Retornachdodianalista(CType(Item.SubItems(2).Text, Date), codigocarga, listachcompletacargashorarias)
                    Dim resultadobuscahorarios As List(Of String) = classebuscahorarios.Retornadadoshorarios(chrelogiocompleta, tipobasedados, ConexaoClienteCrypt, False)
                    Dim horarioextra1 = resultadobuscahorarios(5)
                    ' A value made only of colons or spaces counts as blank.
                    If horarioextra1 <> "" And horarioextra1 <> ":" And horarioextra1.Replace(":", "").Trim <> "" Then
                        carregalistapreassinaladosgravados(listaintervalos, codigofuncionario, codigopreassinalado)
                    End If
                End If
            End If

            If listaintervalos.Items.Count > 0 Then
                If primeiroloop Then
                    For E = 0 To listaintervalos.Items.Count - 1
                        ' Each "PRE" row takes its date from the punch and its time from the
                        ' interval entry. The key is built in the same yyyyMMddHHmmss form as the
                        ' loaded punches, so it can be sorted alongside them.
                        Dim Datarecinsercao As DateTime = Item.SubItems(2).Text
                        Dim horaevento As DateTime = listaintervalos.Items(E).Text
                        Dim valdata = Format(Datarecinsercao, "yyyyMMdd") & Format(horaevento, "HHmmss")
                        Dim itemrecupera As New ListViewItem
                        itemrecupera.Text = valdata
                        itemrecupera.SubItems.Add("PRE")
                        itemrecupera.SubItems.Add(Format(Datarecinsercao, "dd/MM/yyyy"))
                        itemrecupera.SubItems.Add(Format(horaevento, "HH:mm"))
                        itemrecupera.SubItems.Add("P")
                        listapreevento.Items.Add(itemrecupera)
                        ' DoEvents keeps the form responsive while rows are built.
                        DoEvents()
                    Next
                    primeiroloop = False
                Else
                    primeiroloop = True
                End If
            End If
        Next

        If listapreevento.Items.Count > 0 Then

            Dim addprimeiro As Boolean = True
            ' addprimeiro is never cleared, so every candidate row is added.
            For I As Integer = 0 To listapreevento.Items.Count - 1
                Dim Item As New ListViewItem
                Item = listapreevento.Items(I)
                If addprimeiro Then
                    ' Clones are added because a ListViewItem already held by one ListView cannot
                    ' be added to another.
                    listahorasmarcadas.Items.Add(Item.Clone)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the given list and, when the pre-assigned code is above zero, adds two rows. Their
    ''' texts are positions 2 and 3 of the lookup result, and later code parses them as times; both
    ''' rows get "P" and position 1 of the result.
    ''' </summary>
    Sub carregalistapreassinaladosgravados(listbox As ListView, codigofuncionario As String, codigopreassinalado As String)
        Dim itemrecupera1 As New ListViewItem
        Dim itemrecupera2 As New ListViewItem

        listbox.Items.Clear()
        Dim resultadobuscapreassinalados As New List(Of String)
        resultadobuscapreassinalados = classebuscapreassinalados.Retornadadopreassinalados(codigopreassinalado, tipobasedados, ConexaoClienteCrypt)
        ' The string code is converted to a number for this comparison; the lookup above runs even
        ' when the code is zero.
        If codigopreassinalado > 0 Then
            itemrecupera1.Text = resultadobuscapreassinalados(2)
            itemrecupera1.SubItems.Add("P")
            Dim mes As String = resultadobuscapreassinalados(1)
            itemrecupera1.SubItems.Add(mes)
            listbox.Items.Add(itemrecupera1)

            itemrecupera2.Text = resultadobuscapreassinalados(3)
            itemrecupera2.SubItems.Add("P")
            itemrecupera2.SubItems.Add(mes)
            listbox.Items.Add(itemrecupera2)
        End If
    End Sub

    ''' <summary>
    ''' Removes from listahorasmarcadas each punch that the disregarded lookup reports for the
    ''' employee in txtcodfuncionario2. Date and time are read from sub-items 2 and 3.
    ''' </summary>
    Private Sub verificadatasehorasdesconsideradas()
        Dim listadelete As New ListBox
        Dim k As Integer = 0
        Try
            For k = 0 To listahorasmarcadas.Items.Count - 1
                Dim datavb As String = listahorasmarcadas.Items(k).SubItems(2).Text
                Dim horavb As String = listahorasmarcadas.Items(k).SubItems(3).Text

                Dim datahoracompleta As Date = CType(datavb & " " & horavb, Date)

                Dim verifica As Boolean = classebuscadesconsiderados.verificasedataehoraforamdesconsiderados(txtcodfuncionario2.Text, datahoracompleta, tipobasedados, ConexaoClienteCrypt)
                If verifica Then
                    ' Indexes are collected in ascending order; rows are deleted only after the
                    ' scan so that the indexes stay valid while it runs.
                    listadelete.Items.Add(k)
                End If
            Next
            If listadelete.Items.Count > 0 Then
                Dim listadelete2 As New ListBox
                listadelete2.Sorted = False
                Dim j As Integer = 0
                ' Reverses the collected indexes so the highest is removed first. Removing index 5
                ' before index 2 leaves index 2 pointing at the same row.
                For j = listadelete.Items.Count - 1 To 0 Step -1
                    listadelete.SelectedIndex = j
                    listadelete2.Items.Add(listadelete.Text)
                Next
                Dim i = 0
                For i = 0 To listadelete2.Items.Count - 1
                    listadelete2.SelectedIndex = i
                    listahorasmarcadas.Items.Item(Convert.ToInt16(listadelete2.Text)).Remove()
                Next
            End If
        Catch ex As Exception
            ' A failure stops the routine, and if it happens during the deletion pass some rows
            ' may already be gone.
            FrmTelaPrincipal.StatusServidor.Text = "Erro Ao tratar Data! Registros Desconsiderados em Duplicidade..."
        End Try
    End Sub

    ''' <summary>
    ''' Removes rows whose date and time text equal those of the row directly before them, then
    ''' sorts the list. Only neighbouring rows are compared, so equal times separated by another row
    ''' are both kept.
    ''' </summary>
    Private Sub verificasepossuiduplicidadeeremovedalista(listview As ListView)
        Dim indexcompara As Integer = 0
        Dim horaantes As String = ""
        Dim listadelete As New ListBox
        listadelete.Sorted = True

        Dim dataantes As String = ""

        For indexcompara = 0 To listview.Items.Count - 1
            '' verifica duplicidade junitamente com a hora
            Dim Item As New ListViewItem
            Item = listview.Items.Item(indexcompara)
            Dim Hora As String = Item.SubItems(3).Text
            Dim Data As String = Item.SubItems(2).Text
            If Data = dataantes Then
                Dim horaatualdata As Date = CType(Data & " " & Hora & ":00", Date)
                Dim horaantesdata As Date = CType(Data & " " & horaantes & ":00", Date)
                If Hora = horaantes Then
                    ' Indexes are padded to three digits (7 becomes "007") so that the sorted
                    ' ListBox orders them numerically for indexes below 1000.
                    listadelete.Items.Add(Format(indexcompara, "00#"))
                End If
            End If
            horaantes = Hora
            dataantes = Data
        Next
        Dim listadelete2 As New ListBox
        listadelete2.Sorted = False
        Dim j As Integer = 0
        ' Copies the indexes in descending order so later removals do not shift the rows still
        ' waiting to be removed.
        For j = listadelete.Items.Count - 1 To 0 Step -1
            listadelete.SelectedIndex = j
            listadelete2.Items.Add(listadelete.Text)
        Next
        Dim i = 0
        For i = 0 To listadelete2.Items.Count - 1
            listadelete2.SelectedIndex = i
            Dim itemselecionado = CInt(listadelete2.Text)
            Dim itemdeleta As ListViewItem = listview.Items.Item(itemselecionado)
            listview.Items.Remove(itemdeleta)
        Next
        ' Re-sorts with ListViewItemComparer on column 0, the date-and-time key text.
        listview.ListViewItemSorter = New ListViewItemComparer(0, Windows.Forms.SortOrder.None)
        listview.Sort()
    End Sub

    ''' <summary>
    ''' Appends, as a row typed "C" with code "0000", the employee's first punch on the day after
    ''' the date of the list's last row. Returns False with a message when the lookup gives nothing.
    ''' </summary>
    Private Function insereprimeiramarcacaododiaposterior() As Boolean
        Dim datavb As String = Me.listahorasmarcadas.Items(Me.listahorasmarcadas.Items.Item(Me.listahorasmarcadas.Items.Count - 1).Index).SubItems(2).Text
        Dim horaretorno As String = retornaprimeiramarcacaododiaposterior(datavb, txtcodfuncionario2.Text)
        Dim Data As Date = CType(datavb, Date)
        datavb = Format(Data.AddDays(1), "dd/MM/yyyy")
        ' In VB a string equals Nothing when it is Nothing or empty, so an empty result is also
        ' treated as no punch.
        If horaretorno = Nothing Then
            MsgBox("Não Há Entrada na data: " & datavb, MsgBoxStyle.Information, nomeaplicativo)
            Return False
        Else
            Dim hora As Date = CType(horaretorno, Date)
            Dim ittem2 As New ListViewItem
            ' This key has a space between the date and the time, unlike the keys built by the
            ' loaders.
            ittem2.Text = Format(CType(datavb, Date), "yyyyMMdd") & " " & Format(hora, "HHmmss")
            ittem2.SubItems.Add("0000")
            ittem2.SubItems.Add(datavb)
            ittem2.SubItems.Add(horaretorno)
            ittem2.SubItems.Add("C")
            Me.listahorasmarcadas.Items.Add(ittem2)
            Return True
        End If

    End Function

    ''' <summary>
    ''' Appends, as a "C" row, the employee's latest punch on the day before the first row's date.
    ''' It moves the day, month and year combos to that previous day and can rebuild the "PRE" rows.
    ''' </summary>
    Private Function insereultimamarcacaododiaanterior(ByVal ocultaultimaauto As Boolean, listachcompletacargashorarias As List(Of String),
                                                       codigopreassinalado As String, codigocarga As String) As Boolean
        Dim datavb As String = Me.listahorasmarcadas.Items(0).SubItems(2).Text
        Dim horaretorno As String = retornaultimamarcacaododiaanterior(datavb, txtcodfuncionario2.Text)
        Dim Data As Date = CType(datavb, Date)
        datavb = Format(Data.AddDays(-1), "dd/MM/yyyy")
        If horaretorno = Nothing Then
            MsgBox("Não Há Saída na data: " & datavb, MsgBoxStyle.Information, nomeaplicativo)
            Return False
        Else
            Dim hora As Date = CType(horaretorno, Date)
            Dim ittem As New ListViewItem
            ittem.Text = Format(CType(datavb, Date), "yyyyMMdd") & " " & Format(hora, "HHmmss")
            ittem.SubItems.Add("0000")
            ittem.SubItems.Add(datavb)
            ittem.SubItems.Add(horaretorno)
            ittem.SubItems.Add("C")
            Me.listahorasmarcadas.Items.Add(ittem)
            combodia6.Text = Format(CType(datavb, Date), "dd")
            Dim mes As String = Format(CType(datavb, Date), "MM")
            ' combomes6 is indexed from zero, so month "03" selects index 2.
            combomes6.SelectedIndex = Convert.ToInt16(mes) - 1
            comboano6.Text = Format(CType(datavb, Date), "yyyy")
            If ocultaultimaauto Then
                ' Removes whatever row is last in the list once the add has happened, and reports
                ' the hidden punch in the main status bar.
                listahorasmarcadas.Items.Remove(listahorasmarcadas.Items(listahorasmarcadas.Items.Count - 1))
                FrmTelaPrincipal.StatusServidor.Text = "Última Marcação Oculta Automaticamente"
            End If
            If chkintervalos.Checked Then
                ' Existing "PRE" rows are removed before the intervals are rebuilt over the
                ' changed list, with the first eligible punch skipped, so they are not added
                ' twice.
                removetodospreassinaladosnalista()
                IncluirPreAssinaladosnaLista(txtcodfuncionario2.Text, False, codigopreassinalado, codigocarga, listachcompletacargashorarias)
            End If

            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns, as HH:mm, the later of the day's greatest original and greatest inserted punch, or
    ''' Nothing when neither lookup finds one.
    ''' </summary>
    Function retornaultimamarcacaododiaanterior(ByVal datamarcada As Date, codigofuncionario As String) As String ' Data no formato dia/mês/ano
        ' The fixed date acts as a "not found" sentinel, parsed with the current culture, and is
        ' checked again at the end.
        Dim maiormarcacaooriginal As Date = CType("01/01/2012", Date)
        Dim marcacaoultima As String = retornamaiormarcacaooriginaldodia(datamarcada, codigofuncionario)
        If Not IsNothing(marcacaoultima) Then
            maiormarcacaooriginal = CType(marcacaoultima, Date)
        End If
        Dim maiormarcacaoinserida As String = retornamaiormarcacaoinseridododia(datamarcada, codigofuncionario)
        ' When only the inserted punch exists it is taken directly; when both exist the later one
        ' wins.
        If Not IsNothing(maiormarcacaoinserida) And IsNothing(marcacaoultima) Then
            maiormarcacaooriginal = CType(maiormarcacaoinserida, Date)
        Else
            If Not IsNothing(maiormarcacaoinserida) Then
                If maiormarcacaooriginal < CType(maiormarcacaoinserida, Date) Then
                    maiormarcacaooriginal = CType(maiormarcacaoinserida, Date)
                End If
            End If
        End If
        If maiormarcacaooriginal <> CType("01/01/2012", Date) Then
            ' Formatting to HH:mm drops the seconds and the date.
            marcacaoultima = Format(maiormarcacaooriginal, "HH:mm")
        Else
            marcacaoultima = Nothing
        End If
        Return marcacaoultima
    End Function

    ''' <summary>
    ''' Deletes every row whose sub-item 1 is "PRE". After each removal the scan restarts from the
    ''' top, because the For bound was fixed when the loop began and the remaining rows have
    ''' shifted. The routine ends on the first full pass that finds no "PRE" row.
    ''' </summary>
    Public Sub removetodospreassinaladosnalista()
reset:
        For c As Integer = 0 To listahorasmarcadas.Items.Count - 1
            Dim item As ListViewItem = listahorasmarcadas.Items(c)
            Dim marcador As String = item.SubItems(1).Text
            If marcador = "PRE" Then
                listahorasmarcadas.Items.Item(c).Remove()
                GoTo reset
            End If
        Next
    End Sub
#End Region

End Class
