' Backs a working-hours report form. It reads the earliest punch inserted for an employee on the
' day after a given date, and it fills a list of justification records ("apresentacoes") whose
' date range overlaps a period. It also handles employee selection, function-key edits of the
' punch list, the default period and options set on load, and saving option checkboxes. Database
' reads build both a SQL Server and a MySQL command from ConexaoClienteCrypt and run only one,
' chosen by tipobasedados. Options are read under keys 8001–8012 in Load, and each checkbox Click
' handler below writes its own key back.
Imports MySqlConnector
Imports System.Data.SqlClient

Partial Public Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the earliest "hora" in inseridos for the employee on the day after datamarcada, as
    ''' "HH:mm". It returns Nothing when no row is found or when any step throws.
    ''' </summary>
    Public Function retornamenormarcacaoinseridododia(datamarcada As Date, codigofuncionario As String) As String
        Dim Tabelaretorno As New DataTable
        Dim sqlcoms As String
        Dim Dadosretorno As New DataSet
        Dim menormarcacao As String
        Dim data As String
        Try
            ' The day after the given date, as text; for example 31/01/2024 becomes "01/02/2024".
            ' The text is then bound as the @data parameter.
            data = Format(datamarcada.AddDays(1), "dd/MM/yyyy")
            menormarcacao = "01/01/2012"
            ' Sentinel meaning "no time seen yet". Both the loop and the final check compare
            ' against this same value.
            Dim horacomparador As Date = CDate("01/01/2012")


            sqlcoms = "SELECT hora FROM inseridos where codigofuncionario = @codigofuncionario and data = @data"

            Dim conn As New SqlConnection(ConexaoClienteCrypt)
            Dim cmd As New SqlCommand(sqlcoms, conn)
            Dim connmy As New MySqlConnection(ConexaoClienteCrypt)
            Dim cmdmy As New MySqlCommand(sqlcoms, connmy)
            cmd.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, ""))
            cmd.Parameters.AddWithValue("@data", data)
            cmdmy.Parameters.AddWithValue("@codigofuncionario", If(codigofuncionario, ""))
            cmdmy.Parameters.AddWithValue("@data", data)
            ' "2" selects MySQL; any other value uses SQL Server with the same query text and
            ' parameters.
            If tipobasedados = "2" Then
                cmdmy.CommandText = sqlcoms
                cmdmy.Connection = connmy
                Dim da As New MySqlDataAdapter(cmdmy)
                Using connmy
                    connmy.Open()
                    da.Fill(Dadosretorno)
                    Tabelaretorno = Dadosretorno.Tables(0)
                    connmy.Close()
                End Using
            Else
                cmd.CommandText = sqlcoms
                cmd.Connection = conn
                Dim da As New SqlDataAdapter(cmd)
                Using conn
                    conn.Open()
                    da.Fill(Dadosretorno)
                    Tabelaretorno = Dadosretorno.Tables(0)
                    conn.Close()
                End Using
            End If

            For Each linha As DataRow In Tabelaretorno.Rows
                Dim itemlista As New ListViewItem
                menormarcacao = linha("hora").ToString
                If menormarcacao <> "" Then
                    ' Pads "HH:mm" values to "HH:mm:ss", so "07:30" becomes "07:30:00" before it
                    ' is converted to a Date below.
                    If menormarcacao.Length = 5 Then menormarcacao = menormarcacao & ":00"
                End If
                ' The first row replaces the sentinel; later rows replace it only when earlier.
                ' The string is converted to Date implicitly, so "08:15:00" against a kept 07:30
                ' leaves 07:30. An empty or non-time "hora" fails that conversion and ends in the
                ' Catch, returning Nothing.
                If horacomparador = CDate("01/01/2012") Then
                    horacomparador = menormarcacao
                ElseIf menormarcacao < horacomparador Then
                    horacomparador = menormarcacao
                End If

            Next
            ' If no rows were read, the sentinel is still in place and Nothing is returned.
            If horacomparador <> CDate("01/01/2012") Then
                Return Format(horacomparador, "HH:mm")
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' Errors show on the main form's status bar. The caller gets the same Nothing as for a
            ' day with no punch.
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Retornar menor marcação do dia (" & datamarcada & ")... Verifique sua conexão..."
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads apresentacoes for one employee, or for all when codigofuncionario is empty. It keeps
    ''' the records whose range overlaps datainicio–datafim and adds one ListView row per kept
    ''' record. The row starts with the start-date ticks, then code, dates, description, category
    ''' label, S/N punch flag, the employee code twice and the employee name. The list is then
    ''' sorted on that first column.
    ''' </summary>
    Public Sub preenchelistaapresentacoesperiodo(ByVal codigofuncionario As String, ByVal datainicio As Date, ByVal datafim As Date, listaapresentacoes As ListView, nomefuncionario As String)
        Dim Tabelaretorno As New DataTable
        Dim sqlcoms As String
        Dim motivo As String
        Dim marcacoesefetuadas As Boolean
        Dim Dadosretorno As New DataSet
        Dim opcao As Integer
        Dim motivoopcao As String
        Dim Datasparabusca(0 To 4) As Date
        Dim datadasapresentacoes As String
        Dim motivoconsolidado As String
        Dim datafinaldasapresentacoes As String
        Dim codapresentacao As String
        Dim codfuncionarioapresentacao As String
        Dim auxiliar As String
        Try
            Datasparabusca(2) = datainicio
            Datasparabusca(3) = datafim

            ' The @codfuncionario parameter is still added when the query has no placeholder for
            ' it.
            If codigofuncionario <> "" Then
                sqlcoms = "SELECT * FROM apresentacoes where codfuncionario = @codfuncionario"
            Else
                sqlcoms = "SELECT * FROM apresentacoes"
            End If

            Dim conn As New SqlConnection(ConexaoClienteCrypt)
            Dim cmd As New SqlCommand(sqlcoms, conn)
            Dim connmy As New MySqlConnection(ConexaoClienteCrypt)
            Dim cmdmy As New MySqlCommand(sqlcoms, connmy)
            cmd.Parameters.AddWithValue("@codfuncionario", If(codigofuncionario, ""))
            cmdmy.Parameters.AddWithValue("@codfuncionario", If(codigofuncionario, ""))
            ' The list is cleared before the query runs. If a later step fails or exits, the list
            ' holds only the rows added up to that point.
            listaapresentacoes.Items.Clear()
            Dim listafuncionarios As New ListView
            Dim Listacompletafuncionarios As New List(Of String)
            ' Employee data is loaded once here, only in all-employees mode, so that each row's
            ' name can be looked up from it.
            If codigofuncionario = "" Then Listacompletafuncionarios = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, False)
            If tipobasedados = "2" Then
                cmdmy.CommandText = sqlcoms
                cmdmy.Connection = connmy
                Dim da As New MySqlDataAdapter(cmdmy)
                Using connmy
                    connmy.Open()
                    da.Fill(Dadosretorno)
                    Tabelaretorno = Dadosretorno.Tables(0)
                    connmy.Close()
                End Using
            Else
                cmd.CommandText = sqlcoms
                cmd.Connection = conn
                Dim da As New SqlDataAdapter(cmd)
                Using conn
                    conn.Open()
                    da.Fill(Dadosretorno)
                    Tabelaretorno = Dadosretorno.Tables(0)
                    conn.Close()
                End Using
            End If
            For Each linha As DataRow In Tabelaretorno.Rows
                Dim itemlista As New ListViewItem
                codapresentacao = linha("codigo").ToString
                datadasapresentacoes = linha("datainicio").ToString
                datafinaldasapresentacoes = linha("datafim").ToString

                codfuncionarioapresentacao = linha("codfuncionario").ToString
                ' A start date that is not a date stops the whole fill and names the record code.
                ' Rows already added stay in the list, and the sorter at the end is not set.
                If IsDate(datadasapresentacoes) = False Then
                    FrmTelaPrincipal.StatusServidor.Text = "Data Inicial inválida!" + Chr(13) + "Código da Apresentação: " & codapresentacao + Chr(13) + "Favor Ajustar."
                    Exit Sub
                Else
                    Datasparabusca(0) = datadasapresentacoes
                End If
                ' The end date is converted without a check; text that is not a date throws and
                ' goes to the Catch.
                Datasparabusca(1) = datafinaldasapresentacoes
                ' Caso a apresentação esteja dentro do período da pesquisa
                If Datasparabusca(0) >= Datasparabusca(2) Or Datasparabusca(1) <= Datasparabusca(2) Or (Datasparabusca(1) <= Datasparabusca(3) And Datasparabusca(1) >= Datasparabusca(2)) Or (Datasparabusca(0) <= Datasparabusca(2) And Datasparabusca(1) >= Datasparabusca(3)) Then '0=datainicio,1-datafim,2-datainicio do periodo a ser verificado,3-datafinal dos dados
                    ' Together with the test above, this keeps a record when its end is on or
                    ' after the period start and its start is on or before the period end. Period
                    ' 01/03–31/03: a record 25/02–05/03 is kept; 10/02–20/02 fails here because
                    ' its end is before 01/03; 02/04–05/04 fails because it starts after 31/03.
                    If (Datasparabusca(0) <= Datasparabusca(3) Or (Datasparabusca(1) <= Datasparabusca(3) And Datasparabusca(1) >= Datasparabusca(2))) AndAlso (Datasparabusca(1) >= Datasparabusca(2) Or (Datasparabusca(1) <= Datasparabusca(3) And Datasparabusca(1) >= Datasparabusca(2))) Then
                        codapresentacao = linha("codigo").ToString
                        codfuncionarioapresentacao = linha("codfuncionario").ToString
                        motivo = linha("descricao").ToString
                        ' A non-numeric opcaotipo throws and ends the fill through the Catch.
                        opcao = Convert.ToInt16(linha("opcaotipo").ToString)
                        motivoopcao = linha("motivoopcao").ToString
                        auxiliar = linha("marcacoesefetuadas").ToString
                        ' Accepts the text forms "True", "1" and "-1" as a set flag; anything
                        ' else, including an empty value, counts as not set.
                        If auxiliar = "True" Or auxiliar = "1" Or auxiliar = "-1" Then
                            marcacoesefetuadas = True
                        Else
                            marcacoesefetuadas = False
                        End If


                        ' Maps opcaotipo to a category label. For 8 the label is the record's own
                        ' motivoopcao text, and values outside 0–10 fall to "Outras
                        ' Justificativas".
                        Select Case opcao
                            Case 0, 1, 2, 3
                                motivoconsolidado = "Falta-Período"
                            Case 4
                                motivoconsolidado = "Atraso Autorizado"
                            Case 5
                                motivoconsolidado = "Folga Autorizada"
                            Case 6
                                motivoconsolidado = "Motivo de Atraso NÃO Apresentado"
                            Case 7
                                motivoconsolidado = "Motivo de Falta NÃO Apresentada"
                            Case 8
                                motivoconsolidado = motivoopcao
                            Case 9
                                motivoconsolidado = "Falta-Dia Único"
                            Case 10
                                motivoconsolidado = "Atraso-Dia Único"
                            Case Else
                                motivoconsolidado = "Outras Justificativas"
                        End Select

                        Dim itemnautorizadas As New ListViewItem
                        ' The start date's ticks become the sort key in column 0. For dates in the
                        ' same era the tick count has the same number of digits, so ordering on
                        ' this column follows start date.
                        Dim ticksdadata As String = Datasparabusca(0).Ticks
                        Dim impressomarcacao As String
                        If marcacoesefetuadas = True Then
                            impressomarcacao = "S"
                        Else
                            impressomarcacao = "N"
                        End If
                        itemnautorizadas.Text = ticksdadata
                        itemnautorizadas.SubItems.Add(codapresentacao)
                        itemnautorizadas.SubItems.Add(datadasapresentacoes)
                        itemnautorizadas.SubItems.Add(datafinaldasapresentacoes)
                        itemnautorizadas.SubItems.Add(motivo)
                        itemnautorizadas.SubItems.Add(motivoconsolidado)
                        itemnautorizadas.SubItems.Add(impressomarcacao)
                        itemnautorizadas.SubItems.Add(codfuncionarioapresentacao)
                        itemnautorizadas.SubItems.Add(codfuncionarioapresentacao)
                        If codigofuncionario = "" Then

                            ' Int turns the stored code into a number before the name lookup, so a
                            ' code like "0042" is looked up as 42.
                            itemnautorizadas.SubItems.Add(RetornaNomeFuncionarioNalistafuncionarios(Int(codfuncionarioapresentacao), Listacompletafuncionarios))
                        Else
                            itemnautorizadas.SubItems.Add(nomefuncionario)
                        End If
                        listaapresentacoes.Items.Add(itemnautorizadas)
                    End If
                End If
            Next
            ' The comparer is assigned only after all rows are added, so the list is ordered once
            ' by column 0, ascending.
            listaapresentacoes.ListViewItemSorter = New ListViewItemComparer(0, Windows.Forms.SortOrder.Ascending)

        Catch ex As Exception
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Preencher Lista de Apresentações de Justificativa ... Verifique sua conexão..."
        End Try

    End Sub


    ''' <summary>
    ''' Linear search of a ListView by item text, returning subitem 1 of the first match. An empty
    ''' list gives "Sem Registros", and no match gives "Não Localizado: " followed by the code.
    ''' </summary>
    Private Function Retornanomefuncionarionalista(ByVal codfun As String, ByVal listafuncionarios As ListView) As String
        Dim contador As Integer
        If listafuncionarios.Items.Count = 0 Then
            Return "Sem Registros"
        End If
        For contador = 0 To listafuncionarios.Items.Count - 1
            If codfun = listafuncionarios.Items.Item(contador).Text Then
                Return listafuncionarios.Items.Item(contador).SubItems(1).Text
            End If
        Next
        Return "Não Localizado: " & codfun
    End Function

    ''' <summary>
    ''' Runs on every change to the code box, including each keystroke and assignments from code. A
    ''' known code fills the name from field 3 and makes Enter press cmdanalisaperiodo. Any other
    ''' text hides the result panels and clears both result lists.
    ''' </summary>
    Private Sub txtcodfuncionario2_TextChanged(sender As Object, e As EventArgs) Handles txtcodfuncionario2.TextChanged
        Dim registrosfuncionarios As List(Of String)
        If classebuscafuncionarios.verificasecodigofuncionariosexiste(txtcodfuncionario2.Text, tipobasedados, ConexaoClienteCrypt) Then
            registrosfuncionarios = classebuscafuncionarios.Retornadadosfuncionarios(txtcodfuncionario2.Text, tipobasedados, ConexaoClienteCrypt, False, False)
            txtnomefuncionario2.Text = registrosfuncionarios(3)
            txtnomefuncionario2.BackColor = Drawing.Color.Aqua
            Me.AcceptButton = Me.cmdanalisaperiodo
        Else
            txtnomefuncionario2.Text = "SELECIONE O FUNCIONÁRIO"
            txtnomefuncionario2.BackColor = Drawing.Color.White
            frametotalizadores.Visible = False
            frametotais.Visible = False
            frameatalhos.Visible = False
            tabdetalhes.Visible = False
            tabdetalhes.SelectedIndex = 0
            listahorasmarcadas.Items.Clear()
            listaresumo.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Hides the selection panels and opens the CarbonFind2 search. The outcome comes back through
    ''' CarbonFind2_TextChanged.
    ''' </summary>
    Private Sub cmdbuscafunc_Click(sender As Object, e As EventArgs) Handles cmdbuscafunc.Click
        frameescolhefuncionario.Visible = False
        framecomandosfuncionarios.Visible = False

        CarbonFind2.IniciaCarbonFind(5, True, tipobasedados, ConexaoClienteCrypt, 2)
        CarbonFind2.Visible = True
    End Sub

    ''' <summary>
    ''' The search control reports through its Text. "CANCELA" closes it, and numeric text means a
    ''' pick, whose code is read from codigolocalizado. Writing that code to txtcodfuncionario2
    ''' fires its TextChanged lookup. Text is reset to "" at the end, and the empty-text guard
    ''' ignores the event that reset raises.
    ''' </summary>
    Private Sub CarbonFind2_TextChanged(sender As Object, e As EventArgs) Handles CarbonFind2.TextChanged
        If CarbonFind2.Text <> "" Then
            Select Case CarbonFind2.Text
                Case "CANCELA"
                    CarbonFind2.Visible = False
                    frameescolhefuncionario.Visible = True
                    framecomandosfuncionarios.Visible = True
                Case Else
                    ' Any other non-numeric text leaves the search open and is only cleared.
                    If IsNumeric(CarbonFind2.Text) Then
                        txtcodfuncionario2.Text = CarbonFind2.codigolocalizado
                        CarbonFind2.Visible = False
                        frameescolhefuncionario.Visible = True
                        framecomandosfuncionarios.Visible = True
                    End If
            End Select
            CarbonFind2.Text = ""
        End If

    End Sub

    Private Sub cmdimprimenoturno_Click(sender As Object, e As EventArgs) Handles cmdimprimenoturno.Click
        impressaomodosimples = False
        ' A hidden totals frame is taken to mean no analysis has run yet, so the analysis runs
        ' first. The report is then generated and shown.
        If frametotalizadores.Visible = False Then
            Analisaperiodo(True)
        End If
        gerarrelatoriofuncionariosnoturnos(False)
        frmfolhaderelatorio.Show()
    End Sub

    Private Sub cmdvoltar_Click(sender As Object, e As EventArgs) Handles cmdvoltar.Click
        frametotalizadores.Visible = False
        frametotais.Visible = False
        chkgeratodosfuncionarios.Checked = False
        listahorasmarcadas.Items.Clear()
        listaresumo.Items.Clear()
        cmdimprimenoturno.Enabled = False
        ' Clearing the code raises txtcodfuncionario2_TextChanged, which runs its lookup for the
        ' empty code.
        txtcodfuncionario2.Text = ""
        txtcodfuncionario2.Focus()
    End Sub

    Private Sub cmdsaiferramentanoturno_Click(sender As Object, e As EventArgs) Handles cmdsaiferramentanoturno.Click
        Close()
    End Sub


    ''' <summary>
    ''' Shortcut keys act only while both the report frame and the shortcut frame are visible. F1
    ''' and F2 insert a boundary punch, F3 and F4 drop the first or last listed punch, and each may
    ''' re-run the analysis after a Yes.
    ''' </summary>
    Private Sub FrmRelatorioJornada_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If framefuncionariosnoturno.Visible = True Then
            If frameatalhos.Visible = True Then
                Select Case e.KeyCode
                    Case Keys.F1
                        Dim listadecargasdia As New List(Of String)
                        Dim datainicio As String
                        Dim datatermino As String
                        Dim anoinicial As String
                        Dim anofinal As String
                        ' Builds the period as dd/MM/yyyy text from the combos. The month is the
                        ' zero-based index plus one, padded, so index 2 gives "03". CDate then
                        ' parses the text to get each year.
                        datainicio = combodia6.Text.Trim & "/" & Format(combomes6.SelectedIndex + 1, "0#").Trim & "/" & comboano6.Text.Trim
                        datatermino = combodia7.Text.Trim & "/" & Format(combomes7.SelectedIndex + 1, "0#").Trim & "/" & comboano7.Text.Trim
                        anoinicial = CDate(datainicio).Year
                        anofinal = CDate(datatermino).Year
                        ' Monthly loads are fetched per year, so a period crossing a year end
                        ' fetches every year up to the end year into the same list.
                        classebuscacargapormes.RetornadadoscargapormesAnual(anoinicial, listadecargasdia, tipobasedados, ConexaoClienteCrypt)
                        If anoinicial <> anofinal Then
                            For anoseguinte = CInt(anoinicial) + 1 To CInt(anofinal)
                                classebuscacargapormes.RetornadadoscargapormesAnual(CStr(anoseguinte), listadecargasdia, tipobasedados, ConexaoClienteCrypt)
                            Next
                        End If
                        Dim lista1 As New List(Of String)
                        Dim RegistrosFuncionariosnoturno As List(Of String) = classebuscafuncionarios.Retornadadosfuncionarios(txtcodfuncionario2.Text, tipobasedados, ConexaoClienteCrypt, False, False)
                        ' Fields 59 and 58 of the employee record are passed on as the daily load
                        ' and the category.
                        Dim cargafuncionario As String = RegistrosFuncionariosnoturno(59)
                        Dim categoria As String = RegistrosFuncionariosnoturno(58)
                        If insereultimamarcacaododiaanterior(True, listadecargasdia, cargafuncionario, categoria) Then
                            If MsgBox("Deseja Re-Analisar as Marcações?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.Yes Then
                                Analisaperiodo(False)
                            End If
                        End If
                        Exit Sub
                    Case Keys.F2
                        ' The re-analysis question appears only when the insert reports True.
                        If insereprimeiramarcacaododiaposterior() = True Then
                            If MsgBox("Deseja Re-Analisar as Marcações?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.Yes Then
                                Analisaperiodo(False)
                            End If
                        End If
                        Exit Sub
                    Case Keys.F3
                        ' An empty list has no row to remove, so the key then does nothing.
                        ' Only the displayed list changes; the question
                        ' lets the user re-run the analysis afterwards.
                        If listahorasmarcadas.Items.Count = 0 Then Exit Sub
                        listahorasmarcadas.Items.Remove(listahorasmarcadas.Items.Item(0))
                        If MsgBox("Deseja Re-Analisar as Marcações?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.Yes Then
                            Analisaperiodo(False)
                        End If
                        Exit Sub
                    Case Keys.F4
                        ' Same as F3, applied to the last row.
                        If listahorasmarcadas.Items.Count = 0 Then Exit Sub
                        listahorasmarcadas.Items.Remove(listahorasmarcadas.Items.Item(listahorasmarcadas.Items.Count - 1))
                        If MsgBox("Deseja Re-Analisar as Marcações?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, nomeaplicativo) = MsgBoxResult.Yes Then
                            Analisaperiodo(False)
                        End If
                        Exit Sub
                End Select
            End If
        End If
    End Sub

    Private Sub FrmRelatorioJornada_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The day, month and year combos must be filled before the defaults below select items in
        ' them.
        preenchecomboperiododatela()
        framefuncionariosnoturno.Visible = True
        TabOpcoes.Visible = verificaseusuariotempermissao(137)
        combodia6.Text = "01"
        ' The default period runs from day 01 of the previous month to the last day of the current
        ' month. In March this gives 01/02 to 31/03.
        combodia7.Text = DateTime.DaysInMonth(Convert.ToInt16(Format(Date.Now, "yyyy")), Convert.ToInt16(Format(Date.Now, "MM")))
        Dim mes As Short = CShort(Format(Date.Now, "MM"))
        If mes > 1 Then
            combomes6.SelectedIndex = mes - 2

        Else
            combomes6.SelectedIndex = 11
            comboano6.SelectedIndex = comboano6.SelectedIndex - 1
        End If
        combomes7.SelectedIndex = Format(Date.Now, "MM") - 1
        Preenchecombosubcadastros(5, combosetor, False, False)
        txtcodfuncionario2.Focus()
        listahorasmarcadas.Visible = True
        listahorasmarcadas.Sorting = Windows.Forms.SortOrder.Ascending
        listahorasmarcadas.View = View.Details
        CarregaComboEmpresas(comboempresas2)
        ' chkconsideraferiado is assigned again from key 8004 below, and that later value is the
        ' one kept.
        chkconsideraferiado.Checked = Configuracoes.Retorna_opcao_padrao("42", App_Path)
        chkhorasextrasparcial.Text = "Horas Extras " & Configuracoes.Retorna_opcaotexto_padrao("130", App_Path)
        colhorasextrasparcial.Text = chkhorasextrasparcial.Text
        lblhorasextrasparcial.Text = chkhorasextrasparcial.Text
        chkimprimemarcacoes.Checked = Configuracoes.Retorna_opcao_padrao("8001", App_Path)
        chkapresentacao.Checked = Configuracoes.Retorna_opcao_padrao("8002", App_Path)
        chkjuntatempos.Checked = Configuracoes.Retorna_opcao_padrao("8003", App_Path)
        chkconsideraferiado.Checked = Configuracoes.Retorna_opcao_padrao("8004", App_Path)
        chkresumohoraextra.Checked = Configuracoes.Retorna_opcao_padrao("8005", App_Path)
        chkhorasextrasparcial.Checked = Configuracoes.Retorna_opcao_padrao("8006", App_Path)
        chkexibefolgaeferiado.Checked = Configuracoes.Retorna_opcao_padrao("8007", App_Path)
        chkexibeadiconalnoturno.Checked = Configuracoes.Retorna_opcao_padrao("8008", App_Path)
        chkexibediasfalta.Checked = Configuracoes.Retorna_opcao_padrao("8009", App_Path)
        chkverificaferias.Checked = Configuracoes.Retorna_opcao_padrao("8010", App_Path)
        ' Key 8011 picks between the two marking modes: True selects Opt4marcacoes, False selects
        ' Opt2marcacoes.
        Dim consideramescivilescompleto As Boolean = Configuracoes.Retorna_opcao_padrao("8011", App_Path)
        Chkexibetempofaltas.Checked = Configuracoes.Retorna_opcao_padrao("8012", App_Path)
        If consideramescivilescompleto = False Then
            Opt2marcacoes.Checked = True
        Else
            Opt4marcacoes.Checked = True
        End If
        Me.Text = "Relatório Detalhado de Jornada de Trabalho"
        Dim nomeimpressora As String
        ' Lists the installed printers and preselects the first, if any.
        For Each nomeimpressora In Printing.PrinterSettings.InstalledPrinters()
            ComboImpressoras.Items.Add(nomeimpressora)
        Next
        If ComboImpressoras.Items.Count > 0 Then
            ComboImpressoras.SelectedIndex = 0
        End If
    End Sub

    Private Sub preenchecomboperiododatela()
        preenchecombodia(combodia6)
        preenchecombodia(combodia7)
        preenchecombomes(combomes6)
        preenchecombomes(combomes7)
        preenchecomboano(comboano6)
        preenchecomboano(comboano7)

    End Sub

    ''' <summary>
    ''' Switches between single-employee mode and all-employees mode with company and sector
    ''' filters. Leaving all-employees mode also empties the employee checklist.
    ''' </summary>
    Private Sub chkgeratodosfuncionarios_CheckedChanged(sender As Object, e As EventArgs) Handles chkgeratodosfuncionarios.CheckedChanged
        If chkgeratodosfuncionarios.Checked = True Then
            frameescolhefuncionario.Enabled = False
            comboempresas2.Visible = True
            chkgeraimpressao.Visible = True
            frameescolhesetor.Visible = True
            Framelistafuncionarios.Enabled = True
        Else
            chkgeraimpressao.Visible = False
            frameescolhefuncionario.Enabled = True
            comboempresas2.Visible = False
            frameescolhesetor.Visible = False
            Framelistafuncionarios.Enabled = False
            NovaListafuncionariosAtivos.Items.Clear()
        End If
    End Sub

    Private Sub cmdcarregalistaativos_Click(sender As Object, e As EventArgs) Handles cmdcarregalistaativos.Click
        Dim empresa As String
        Dim posicao As Integer
        ' Takes the company name after the first "-" plus one more character; "1 - Matriz" gives
        ' position 3 and Mid from 5 returns "Matriz". With no "-", empresa stays unset.
        posicao = InStr(comboempresas2.Text, "-")
        If posicao > 0 Then
            empresa = Mid(comboempresas2.Text, posicao + 2)
        End If
        Dim Listacodigos As New List(Of String)
        ' An empty sector string asks for codes from every sector; otherwise the selected sector
        ' filters the list.
        If chkescolhesetor.Checked = False Then
            Listacodigos = classebuscafuncionarios.Retornalistadecodigoscadastradosfuncionarios(tipobasedados, ConexaoClienteCrypt, True, "")
        Else
            Listacodigos = classebuscafuncionarios.Retornalistadecodigoscadastradosfuncionarios(tipobasedados, ConexaoClienteCrypt, True, combosetor.Text)
        End If

        Dim Listacompletafuncionarios As New List(Of String)
        Listacompletafuncionarios = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)
        NovaListafuncionariosAtivos.Items.Clear()
        For contalistafuncionarios = 0 To Listacodigos.Count - 1
            Dim itemlistafuncionarios As New ListViewItem
            Dim auxiliar As String
            auxiliar = Listacodigos.Item(contalistafuncionarios)
            ' Each code is shown in numeric form, its name comes from the full employee data
            ' loaded once above, and its check follows the select-all box.
            itemlistafuncionarios.Text = Int(auxiliar)
            itemlistafuncionarios.SubItems.Add(RetornaNomeFuncionarioNalistafuncionarios(Int(auxiliar), Listacompletafuncionarios))

            itemlistafuncionarios.Checked = chkselecionatodos.Checked
            NovaListafuncionariosAtivos.Items.Add(itemlistafuncionarios)
        Next
    End Sub

    ''' <summary>
    ''' Applies the select-all state to every item currently in the list.
    ''' </summary>
    Private Sub chkselecionatodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkselecionatodos.CheckedChanged
        For itemfuncionario As Integer = 0 To NovaListafuncionariosAtivos.Items.Count - 1
            NovaListafuncionariosAtivos.Items.Item(itemfuncionario).Checked = chkselecionatodos.Checked
        Next
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when Load sets the box, so the partial-overtime frame matches the
    ''' saved option from the start.
    ''' </summary>
    Private Sub chkhorasextrasparcial_CheckedChanged(sender As Object, e As EventArgs) Handles chkhorasextrasparcial.CheckedChanged
        If chkhorasextrasparcial.Checked = True Then
            framehorasextrasparcial.Visible = True
        Else
            framehorasextrasparcial.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Click handlers save options and CheckedChanged handlers do not. In WinForms, setting Checked
    ''' from code in Load does not raise Click, so loading never writes back. By the time Click
    ''' fires the box has already toggled, so Checked holds the new value.
    ''' </summary>
    Private Sub chkimprimemarcacoes_Click(sender As Object, e As EventArgs) Handles chkimprimemarcacoes.Click
        If chkimprimemarcacoes.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8001", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("8001", False, App_Path)
        End If
    End Sub

    ''' <summary>
    ''' Saves the overtime-summary option under 8005, the key Load reads it from.
    ''' </summary>
    Private Sub chkresumohoraextra_Click(sender As Object, e As EventArgs) Handles chkresumohoraextra.Click
        If chkresumohoraextra.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8005", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("8005", False, App_Path)
        End If
    End Sub

    ''' <summary>
    ''' Saves under 8004, the key whose value Load leaves in this box.
    ''' </summary>
    Private Sub chkconsideraferiado_Click(sender As Object, e As EventArgs) Handles chkconsideraferiado.Click
        If chkconsideraferiado.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8004", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("8004", False, App_Path)
        End If
    End Sub

    ''' <summary>
    ''' Saves the join-times option under 8003.
    ''' </summary>
    Private Sub chkjuntatempos_Click(sender As Object, e As EventArgs) Handles chkjuntatempos.Click
        If chkjuntatempos.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8003", True, App_Path)

        Else
            Configuracoes.Gravar_opcao_padrao("8003", False, App_Path)

        End If
    End Sub

    ''' <summary>
    ''' Saves the justification-display option under 8002.
    ''' </summary>
    Private Sub chkapresentacao_Click(sender As Object, e As EventArgs) Handles chkapresentacao.Click
        If chkapresentacao.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8002", True, App_Path)

        Else
            Configuracoes.Gravar_opcao_padrao("8002", False, App_Path)


        End If
    End Sub

    Private Sub chkconsideraferiado_CheckedChanged(sender As Object, e As EventArgs) Handles chkconsideraferiado.CheckedChanged

    End Sub

    ''' <summary>
    ''' Saves under 8006. The frame's visibility is handled separately by this box's CheckedChanged
    ''' handler.
    ''' </summary>
    Private Sub chkhorasextrasparcial_Click(sender As Object, e As EventArgs) Handles chkhorasextrasparcial.Click
        If chkhorasextrasparcial.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8006", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("8006", False, App_Path)
        End If
    End Sub

    ''' <summary>
    ''' Saves the days-off and holidays display option under 8007.
    ''' </summary>
    Private Sub chkexibefolgaeferiado_Click(sender As Object, e As EventArgs) Handles chkexibefolgaeferiado.Click
        If chkexibefolgaeferiado.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8007", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("8007", False, App_Path)
        End If
    End Sub

    ''' <summary>
    ''' Saves the night-premium display option under 8008.
    ''' </summary>
    Private Sub chkexibeadiconalnoturno_Click(sender As Object, e As EventArgs) Handles chkexibeadiconalnoturno.Click
        If chkexibeadiconalnoturno.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8008", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("8008", False, App_Path)
        End If
    End Sub

    ''' <summary>
    ''' Saves the absence-days display option under 8009.
    ''' </summary>
    Private Sub chkexibediasfalta_Click(sender As Object, e As EventArgs) Handles chkexibediasfalta.Click
        If chkexibediasfalta.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8009", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("8009", False, App_Path)
        End If
    End Sub

    ''' <summary>
    ''' Saves the vacation-check option under 8010. Key 8011 and key 8012 (Chkexibetempofaltas) are
    ''' read in Load but have no save handler in this class.
    ''' </summary>
    Private Sub chkverificaferias_Click(sender As Object, e As EventArgs) Handles chkverificaferias.Click
        If chkverificaferias.Checked = True Then
            Configuracoes.Gravar_opcao_padrao("8010", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("8010", False, App_Path)
        End If
    End Sub

End Class
