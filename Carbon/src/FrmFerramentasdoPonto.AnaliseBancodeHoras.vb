' Runs the hours-bank analysis for one employee and also handles the form's search panels, the
' monthly schedule calendar and the real-time punch list. A search panel writes the chosen
' employee code into Txtcodfuncionario3. Its TextChanged handler then loads the employee, fills
' codempresatmp and cargahorariafuncionario, and decides the start date shown in Lbldataadmissao.
' CliqueAnalisabanco needs that start date to be a real date. It loads every lookup list, passes
' them to Relatorios.Analisabancodehoras, copies the returned rows into listabancodehoras, and
' adds up the "+" and "-" rows into the extra, owed and balance labels. The print, include and
' delete handlers then work from those labels and rows.
Imports zalratec

Partial Public Class FrmFerramentasdoPonto
    Inherits System.Windows.Forms.Form

    Private Sub CarbonFind2_TextChanged(sender As Object, e As EventArgs) Handles CarbonFind2.TextChanged
        ' Clearing Text at the end fires this handler again, and this empty-text guard makes that
        ' second call do nothing. "CANCELA" is the panel's cancel signal, and any other text is a
        ' selection.
        If CarbonFind2.Text <> "" Then
            Select Case CarbonFind2.Text
                Case Is = "CANCELA"
                    CarbonFind2.Visible = False
                    frameajusteprincipal.Visible = True
                Case Else
                    ' Only numeric text counts as a selection here, so any other non-empty text
                    ' just clears and leaves the panel open.
                    If IsNumeric(CarbonFind2.Text) Then
                        ' The panel's codigolocalizado holds the picked employee code, not Text.
                        Me.txtcodfuncionario.Text = CarbonFind2.codigolocalizado
                        CarbonFind2.Visible = False
                        frameajusteprincipal.Visible = True
                    End If
            End Select
            CarbonFind2.Text = ""
        End If
    End Sub

    Private Sub frameselecionefuncionario_Paint(sender As Object, e As PaintEventArgs) Handles frameselecionefuncionario.Paint

    End Sub

    Private Sub CarbonFind1_Load(sender As Object, e As EventArgs) Handles CarbonFind1.Load

    End Sub

    Private Sub CarbonFind1_TextChanged(sender As Object, e As EventArgs) Handles CarbonFind1.TextChanged
        ' Same cancel/select protocol as CarbonFind2, but any text other than "CANCELA" is taken
        ' as a selection, with no numeric check.
        If CarbonFind1.Text <> "" Then
            Select Case CarbonFind1.Text
                Case Is = "CANCELA"
                    CarbonFind1.Visible = False
                    FrameAtestado.Visible = True
                Case Else
                    Me.txtcodfuncionario2.Text = CarbonFind1.codigolocalizado
                    CarbonFind1.Visible = False
                    FrameAtestado.Visible = True
            End Select
            CarbonFind1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Paints one month of a schedule onto calendario and stores each day's workload code in
    ''' dadosdias. Only the first returned row is used, because the inner loop is followed by Exit
    ''' For.
    ''' </summary>
    Sub preenchedadoscargapormes(codigocargaporme As String)

        Dim classebuscacargapormes As New Dadoscargapormes
        Dim cargas(31) As String
        Dim tmaximo As Integer
        Dim auxmes As String = ""
        Dim auxano As String = ""

        Try
            Dim semanas As Integer
            Dim dadoscarga As New List(Of String)
            ' Per row, entries 0 to 30 are the day codes for days 1 to 31, and entries Linha+31
            ' and Linha+32 are the month and year.
            dadoscarga = classebuscacargapormes.Retornadadoscargapormesviacodigogerado(codigocargaporme, tipobasedados, ConexaoClienteCrypt)

            ' When no schedule is found, the calendar is reset and every day gets "XXXX", so
            ' dadosdias still has a value for all 31 days.
            If dadoscarga.Count = 0 Then
                calendario.ResetDateInfo()
                For i As Integer = 1 To 31
                    dadosdias(i) = "XXXX"
                Next
                Exit Sub
            End If


            For Linha As Integer = 0 To dadoscarga.Count - 1
                Dim Lista As New ListViewItem

                auxmes = dadoscarga(Linha + 31)
                auxano = dadoscarga(Linha + 32)
                For coluna As Integer = 0 To 30
                    cargas(coluna) = dadoscarga(coluna)
                    dadosdias(coluna + 1) = cargas(coluna)

                    ' Builds a day/month/year string with the month padded to two digits. Example:
                    ' month "3" becomes "03", and column 29 gives Str(30), which is " 30" with a
                    ' leading space. Invalid days such as the 30th of February fail IsDate and are
                    ' left uncoloured.
                    Dim auxdia As String = Str((coluna + 1)) & "/" & Format(Int(auxmes), "0#") & "/" & auxano
                    If IsDate(auxdia) Then
                        ' "0000" marks a day with no workload and is painted red. Any other code
                        ' is looked up in listaCHCompleta for an HTML colour string.
                        If cargas(coluna) <> "0000" Then
                            Dim cordia As Color
                            Dim auxanosemana As String = ""
                            cordia = System.Drawing.ColorTranslator.FromHtml(Retornacorhorariosnalistahorario(cargas(coluna), listaCHCompleta))
                            selecionadiacalendario(calendario, CDate(auxdia), cordia, "", 0)
                        Else
                            selecionadiacalendario(calendario, CDate(auxdia), Color.Red, "", 0)

                        End If

                    End If

                Next
                Exit For
            Next
            FrmTelaPrincipal.StatusServidor.Text = "Escala Carregada com Sucesso!"
        Catch ex As Exception
            ' Any failure, such as a short result list, ends here and only the first 100
            ' characters of the error are shown in the status bar.
            FrmTelaPrincipal.StatusServidor.Text = "Erro ao Carregar Carga por Mês... " & Mid(Err.Description, 1, 100)

        End Try

    End Sub
    Private Sub Cmdabrecargahoraria_Click(sender As Object, e As EventArgs) Handles Cmdabrecargahoraria.Click
        FrmTelaPrincipal.JanelaControleCargaHoraria(Me.lblcodigocarga.Text, 0, "")
    End Sub

    Private Sub listatemporeal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listatemporeal.SelectedIndexChanged

    End Sub

    Private Sub comboempresas2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboempresas2.SelectedIndexChanged

    End Sub

    Private Sub comboempresas2_Click(sender As Object, e As EventArgs) Handles comboempresas2.Click
        ' A single item means the company list has not been loaded yet, so companies are loaded on
        ' the first click only.
        If comboempresas2.Items.Count = 1 Then
            CarregaComboEmpresas(comboempresas2)
        End If
    End Sub

    Private Sub listatemporeal_Click(sender As Object, e As EventArgs) Handles listatemporeal.Click
        If listatemporeal.SelectedItems.Count Then
            ' Sub-item 2 of a real-time row holds the employee code, which is used to load the
            ' photo.
            PreencheFotoJanela(listatemporeal.SelectedItems.Item(0).SubItems(2).Text, Picfoto2, 2, True)
        End If
    End Sub

    Private Sub txthoraincluir_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles txthoraincluir.MaskInputRejected

    End Sub

    Private Sub TabPtemporeal_Click(sender As Object, e As EventArgs) Handles TabPtemporeal.Click


    End Sub

    Private Sub listatemporeal_DoubleClick(sender As Object, e As EventArgs) Handles listatemporeal.DoubleClick
        If listatemporeal.SelectedItems.Count Then
            Dim codigofuncionario As String = listatemporeal.SelectedItems.Item(0).SubItems(2).Text
            FrmTelaPrincipal.JanelaCarregadadosFuncionario(codigofuncionario)
        End If
    End Sub


    Private Sub cmdimprimerelatoriogeral_Click(sender As Object, e As EventArgs) Handles cmdimprimerelatoriogeral.Click
        Dim nomeempresa As String = ""
        ' The company name is taken from after the "- " separator. Example: "12 - Matriz" gives
        ' posicao 4, and Mid from 6 returns "Matriz". With no dash, the name stays empty.
        Dim posicao As Integer = InStr(comboempresas2.Text, "-")
        If posicao > 0 Then
            nomeempresa = Mid(comboempresas2.Text, posicao + 2)

        End If

        GerarRelatoriodeListaPadrao(nomeempresa, Nothing, Nothing, "Marcações de Ponto em Tempo Real", listatemporeal, False, "", True)


    End Sub


    ''' <summary>
    ''' Runs on every change of the code box, including codes written by CarbonFind3. Each change
    ''' queries the database again and rebuilds the start date that CliqueAnalisabanco depends on.
    ''' </summary>
    Private Sub Txtcodfuncionario3_TextChanged(sender As Object, e As EventArgs) Handles Txtcodfuncionario3.TextChanged

        Me.epErro.Clear()

        Dim ListaFuncionarioscarregados As New List(Of String)

        ListaFuncionarioscarregados = classebuscafuncionarios.Retornadadosfuncionarios(Me.Txtcodfuncionario3.Text.Trim, tipobasedados, ConexaoClienteCrypt, False, False)

        ' More than three fields means the employee exists. Fields 3, 57 and 58 hold the name,
        ' company code and workload code, which the print and analysis code read later.
        If ListaFuncionarioscarregados.Count > 3 Then
            Me.Txtnomefuncionario3.Text = ListaFuncionarioscarregados(3)
            codempresatmp = ListaFuncionarioscarregados(57)
            cargahorariafuncionario = ListaFuncionarioscarregados(58)
            Cmdabrecadastrofuncionario.Enabled = True

            Dim ListaBancodehoras As New List(Of String)
            ' A stored start-date event overrides the employee's own dates. Field 5 of that record
            ' is the user-defined start date.
            ListaBancodehoras = classebuscabancodehoras.Retornadadoseventodatainicio(Me.Txtcodfuncionario3.Text, tipobasedados, ConexaoClienteCrypt)

            If ListaBancodehoras.Count > 3 Then

                Dim dataadmissao As String = ListaBancodehoras(5)

                If IsDate(dataadmissao) Then
                    Me.Lbldataadmissao.Text = dataadmissao
                    Me.Lblutilizandodatacadastro.Text = "* Utilizando data inicial definida pelo usuário"
                    ' The note is shown for a user-defined start or a registration-date start, and
                    ' hidden when the admission date is used.
                    Me.Lblutilizandodatacadastro.Visible = True


                End If
            Else
                Dim dataadmissao As String

                Me.listabancodehoras.Items.Clear()

                ' With no start-date event, field 53 (admission) is tried first. If it is not a
                ' date, field 1 (registration) is used instead.
                dataadmissao = ListaFuncionarioscarregados(53)

                If IsDate(dataadmissao) Then
                    Me.Lbldataadmissao.Text = dataadmissao
                    Me.Lblutilizandodatacadastro.Text = "* Utilizando data de admissão do funcionário"
                    Me.Lblutilizandodatacadastro.Visible = False


                Else
                    Me.Lblutilizandodatacadastro.Text = "* Utilizando data de cadastro do funcionário"
                    Me.Lblutilizandodatacadastro.Visible = True
                    Me.Lbldataadmissao.Text = ListaFuncionarioscarregados(1)
                    dataadmissao = Me.Lbldataadmissao.Text
                End If


            End If

            Me.TabBancodehoras.Enabled = True
            Me.TabBancodehoras.Visible = True
            Me.CarbonFind3.Visible = False
        Else
            ' Clearing the shared fields and writing "00/00/0000", which fails IsDate, keeps
            ' CliqueAnalisabanco from running for an unknown code.
            codempresatmp = ""
            cargahorariafuncionario = ""
            Me.Txtnomefuncionario3.Text = "SELECIONE UM FUNCIONÁRIO"
            Me.Lbldataadmissao.Text = "00/00/0000"
            Me.Lblutilizandodatacadastro.Visible = False
            Me.lblstatussaldo.Text = "Selecione o Funcionário"
            Me.lblsaldoatual.Text = "00:00:00"
            TabBancodehoras.Enabled = False
            Me.listabancodehoras.Items.Clear()
            Me.lblhorasdevedoras.Text = "00:00:00"
            Me.lblhorasextras.Text = "00:00:00"

            Cmdabrecadastrofuncionario.Enabled = False

        End If

    End Sub

    Private Sub Lbldataadmissao_Click(sender As Object, e As EventArgs) Handles Lbldataadmissao.Click
        Alteradatainicio()
    End Sub

    Private Sub Cmdanalisar_Click(sender As Object, e As EventArgs) Handles Cmdanalisar.Click
        CliqueAnalisabanco()
    End Sub

    ''' <summary>
    ''' Checks permission 136 and the selected employee, gathers every list the analysis needs, runs
    ''' it, and then turns the returned rows into extra, owed and final balance figures.
    ''' </summary>
    Private Sub CliqueAnalisabanco()
        If Not verificaseusuariotempermissao(136) Then
            MsgBox("FUNÇÃO NÃO PERMITIDA À ESTE USUÁRIO!", MsgBoxStyle.Information, "ACESSO NEGADO!")
            Exit Sub
        End If


        Me.epErro.Clear()
        ' A non-date start label covers both "no employee" and the "00/00/0000" reset state.
        If Me.Txtcodfuncionario3.Text.Trim = "" Or Not IsDate(Me.Lbldataadmissao.Text) Then
            Me.epErro.SetError(Me.Txtcodfuncionario3, "Selecione um funcionário cadastrado")
            Exit Sub
        End If

        FrmTelaPrincipal.StatusServidor.Text = "Análise de Banco de horas iniciada..."
        cancelaemissaorelatorio = False
        ' Verificausatolerancia is called before the tolerance label is read at the analysis call
        ' below.
        Verificausatolerancia()

        ' The tools tab stays disabled while the lists load, so the user cannot change the
        ' selection mid-run.
        TabFerramentas.Enabled = False


        Dim pecaconjunto As Integer
        pecaconjunto = 0

        Dim codigofuncionario As String

        codigofuncionario = Txtcodfuncionario3.Text

        CarbonCarregando1.Visible = True

        ' DoEvents lets the loading panel paint before the blocking database calls.
        DoEvents()

        Dim codigoempresa As String


        Dim ListaEmpresas As New List(Of String)

        ListaEmpresas = classebuscaempresas.Retornadadostodososempresasativos(tipobasedados, ConexaoClienteCrypt)

        Dim ListaFuncionarioscarregados As List(Of String)

        ListaFuncionarioscarregados = New List(Of String)
        ListaFuncionarioscarregados = classebuscafuncionarios.Retornadadosfuncionarios(Txtcodfuncionario3.Text, tipobasedados, ConexaoClienteCrypt, False, False)

        Dim listadesconsideradosimportados As List(Of String)

        listadesconsideradosimportados = New List(Of String)

        If pecaconjunto Then
            'TODOS OS FUNCIONÁRIOS
            listadesconsideradosimportados = classebuscadesconsiderados.Retornalistadesconsideradosnoperiodo(Lbldataadmissao.Text, Now.AddDays(-1), tipobasedados, ConexaoClienteCrypt)

        Else
            ' Loads the disregarded-punch records for this employee only.
            listadesconsideradosimportados = classebuscadesconsiderados.Retornalistadesconsideradosporfuncionario(codigofuncionario, tipobasedados, ConexaoClienteCrypt)

        End If

        Dim ListaApresentacao As List(Of String)

        ListaApresentacao = New List(Of String)
        ListaApresentacao = classebuscaapresentacoes.Retornadadosapresentacoes("", tipobasedados, ConexaoClienteCrypt)

        Dim ListaFeridoscarregados As List(Of String)

        ListaFeridoscarregados = New List(Of String)

        ListaFeridoscarregados = Classebuscaferiados.Retornadadosferiados("", tipobasedados, ConexaoClienteCrypt)


        Dim codigotexto As String = ""

        Dim ListadeFerias As List(Of String)

        ListadeFerias = New List(Of String)

        ListadeFerias = classebuscaFerias.Retornadadosferias("", tipobasedados, ConexaoClienteCrypt)

        Dim vetor As String

        Dim ListaAssinalados As List(Of String)

        ListaAssinalados = New List(Of String)
        ListaAssinalados = classebuscaassinalados.Retornadadopreassinalados("", tipobasedados, ConexaoClienteCrypt)


        CarbonCarregando1.Text = "Analisando Banco de Horas..." & vbCr & "Escalas de Trabalho..."
        DoEvents()

        Dim listaescala As New List(Of String)

        ' Schedules are loaded one year at a time into the same listaescala, from the start-date
        ' year through the current year. Example: a start three years back loads the start year
        ' and then the three years after it.
        Dim anoinicial As String = CDate(Lbldataadmissao.Text).Year
        Dim anoatual As String = Now.Year
        classebuscacargapormes.RetornadadoscargapormesAnual(anoinicial, listaescala, tipobasedados, ConexaoClienteCrypt)

        If anoinicial <> anoatual Then
            For i As Integer = 1 To anoatual - anoinicial

                Dim anotmp As Integer = anoinicial + i
                classebuscacargapormes.RetornadadoscargapormesAnual(anotmp, listaescala, tipobasedados, ConexaoClienteCrypt)

            Next
        End If

        Dim ListaHorario As List(Of String)

        ListaHorario = New List(Of String)
        ListaHorario = classebuscahorarios.Retornadadoshorarios("", tipobasedados, ConexaoClienteCrypt, False)


        Dim listabancodehorasimportado As New List(Of String)

        listabancodehorasimportado = classebuscabancodehoras.RetornadadosbancodehorasporFuncionario(Txtcodfuncionario3.Text, tipobasedados, ConexaoClienteCrypt)

        ' cancelaemissaorelatorio is reset to False above, so this only stops the run if something
        ' sets it during the loads.
        If cancelaemissaorelatorio Then
            FrmTelaPrincipal.StatusServidor.Text = "Emissão Cancelada"
            Exit Sub
        End If


        Dim datalimite As String
        ' If Txtdatalimite is blank or invalid, the analysis runs up to yesterday.
        datalimite = Txtdatalimite.Text
        If Not IsDate(datalimite) Then
            datalimite = Now.AddDays(-1)
        End If

        Dim sinalizafaltabanco As Boolean = Me.chkfaltabanco.Checked

        ' Configuration option "42" is read as a Boolean that switches variable lateness
        ' discounting.
        Dim descontaatrasovariavel As Boolean = Configuracoes.Retorna_opcao_padrao("42", App_Path)
        Dim listainseridosporfuncionario As New List(Of String)
        listainseridosporfuncionario = New zalratec.Dadosinseridos().Retornalistainseridosporfuncionario(codigofuncionario, tipobasedados, ConexaoClienteCrypt)

        Dim datainicialbancoatual As String = Lbldataadmissao.Text

        Dim listaretorno As ListView
        ' Relatorios.Analisabancodehoras returns its own ListView. Errors come back as rows whose
        ' text is "ERRO" instead of as exceptions.
        listaretorno = Relatorios.Analisabancodehoras(Txtcodfuncionario3.Text, CDate(datainicialbancoatual), ListaFuncionarioscarregados, ListaEmpresas, listadesconsideradosimportados, ListaFeridoscarregados, ListadeFerias, ListaAssinalados, listaescala, ListaHorario, listabancodehorasimportado, datalimite, sinalizafaltabanco, descontaatrasovariavel, listainseridosporfuncionario, Int(Lblminutostoleranciabancodehoras.Text), ListaApresentacao)
        Me.listabancodehoras.Items.Clear()

        For i As Integer = 0 To listaretorno.Items.Count - 1
            ' Each item is cloned because a ListViewItem that already belongs to one ListView
            ' cannot be added to another.
            Me.listabancodehoras.Items.Add(listaretorno.Items(i).Clone)
        Next

        TabFerramentas.Enabled = True

        Dim totalhorasano(1) As String

        If cancelaemissaorelatorio Then
            Exit Sub
        End If


        If listabancodehoras.Items.Count = 0 Then

            FrmTelaPrincipal.StatusServidor.Text = "LISTA VAZIA DE BANCO DE HORAS"
        End If

        If listabancodehoras.Items.Count = 1 Then
            ' A single "ERRO" row is reported and the analysis stops.
            If listabancodehoras.Items(0).Text = "ERRO" Then
                FrmTelaPrincipal.StatusServidor.Text = "ERRO"
                CarbonCarregando1.Visible = False
                Exit Sub
            End If
        End If


        If listabancodehoras.Items.Count >= 2 Then


            ' With two or more rows, an "ERRO" in row 0 or 1 is reported using the text of rows 1
            ' and 2.
            If listabancodehoras.Items(1).Text = "ERRO" Or listabancodehoras.Items(0).Text = "ERRO" Then
                FrmTelaPrincipal.StatusServidor.Text = "ERRO: " & listabancodehoras.Items(1).Text & " " & listabancodehoras.Items(2).Text
                CarbonCarregando1.Visible = False
                Exit Sub
            End If

            totalhorasano(0) = "00:00:00"
            totalhorasano(1) = "00:00:00"

            Dim valorhora As String = ""


            ' Sub-item 5 holds the sign and sub-item 6 the hh:mm:ss amount. "+" rows add to the
            ' extra total in slot 0 and "-" rows add to the owed total in slot 1. Rows with any
            ' other sign are ignored.
            For Linha As Integer = 0 To listabancodehoras.Items.Count - 1
                Dim Lista As New ListViewItem
                Lista = listabancodehoras.Items(Linha)
                Dim quantidade As String
                quantidade = Lista.SubItems(2).Text

                valorhora = Lista.SubItems(6).Text

                Dim Sinal As String
                Sinal = Lista.SubItems(5).Text

                Select Case Sinal
                    Case Is = "+"
                        totalhorasano(0) = somahoras(totalhorasano(0), valorhora)
                        ' A sum that comes back with a "." day separator is converted to plain
                        ' hours, so the total stays in hh:mm:ss form for the next addition and the
                        ' comparison below.
                        If InStr(totalhorasano(0), ".") > 0 Then
                            totalhorasano(0) = convertetempototalemhoras(totalhorasano(0))
                        End If
                    Case Is = "-"
                        totalhorasano(1) = somahoras(totalhorasano(1), valorhora)
                        If InStr(totalhorasano(1), ".") > 0 Then
                            totalhorasano(1) = convertetempototalemhoras(totalhorasano(1))
                        End If
                End Select

            Next

        End If

        Me.lblhorasextras.Text = totalhorasano(0)
        Me.lblhorasdevedoras.Text = totalhorasano(1)

        If Not totalhorasano(0) = totalhorasano(1) Then

            ' The totals are compared as numbers with the colons removed. Example: "26:30:00"
            ' becomes 263000 and "05:00:00" becomes 50000, so the balance is positive. The larger
            ' total is always passed first to diferencadehoras, and the sign is added afterwards.
            If Int(totalhorasano(0).Replace(":", "")) > Int(totalhorasano(1).Replace(":", "")) Then
                Dim Valorhorainicial As String = totalhorasano(0)
                Dim valorhorasub As String = totalhorasano(1)
                Dim Diferenca As String = Relatorios.diferencadehoras(Valorhorainicial, valorhorasub)
                lblsaldoatual.Text = "+" & Diferenca

            Else

                Dim Valorhorainicial As String = totalhorasano(1)
                Dim valorhorasub As String = totalhorasano(0)

                Dim Diferenca As String = Relatorios.diferencadehoras(Valorhorainicial, valorhorasub)
                lblsaldoatual.Text = "-" & Diferenca

            End If

            ' The colour is chosen from the sign that was just prepended to the balance.
            If InStr(lblsaldoatual.Text, "-") > 0 Then
                Me.lblstatussaldo.Text = "Negativo"
                Me.lblstatussaldo.ForeColor = Color.Red
                Me.lblsaldoatual.ForeColor = Color.Red
            Else
                Me.lblstatussaldo.Text = "Positivo"
                Me.lblstatussaldo.ForeColor = Color.Green
                Me.lblsaldoatual.ForeColor = Color.Green
            End If

        Else
            ' Equal totals, including both at "00:00:00" when there are fewer than two rows, give
            ' a neutral zero balance.
            Me.lblstatussaldo.Text = "Neutro"
            Me.lblsaldoatual.Text = "00:00:00"
            Me.lblstatussaldo.ForeColor = Color.Blue
            Me.lblsaldoatual.ForeColor = Color.Blue

        End If


        CarbonCarregando1.Visible = False

    End Sub

    ''' <summary>
    ''' Folds a "days.hh:mm:ss" string into "hh:mm:ss" with the days turned into hours. Strings
    ''' without a "." are returned unchanged. Example: "1.02:30:00" gives horas 24, and the two
    ''' digits after the dot, "02", are read into minutos and added to make 26. The rest, ":30:00",
    ''' is appended, giving "26:30:00".
    ''' </summary>
    Function convertetempototalemhoras(tempototal As String) As String
        Dim posicao As Integer

        posicao = InStr(1, tempototal, ".")
        If posicao > 0 Then
            Dim horas As Integer, minutos As Integer

            horas = CInt(Mid(tempototal, 1, posicao - 1)) * 24

            tempototal = Mid(tempototal, posicao + 1, Len(tempototal) - posicao)


            minutos = CInt(Mid(tempototal, 1, 2))
            horas = minutos + horas

            tempototal = Mid(tempototal, 3, Len(tempototal) - 2)

            ' The "0#" format pads to at least two digits but allows more, so 126 hours stays
            ' "126".
            tempototal = Format(horas, "0#") & tempototal


        End If

        Return tempototal
    End Function


    Private Sub Cmdbuscafunc_Click(sender As Object, e As EventArgs) Handles Cmdbuscafunc.Click
        ' Opens the employee search panel and hides the bank tab until CarbonFind3 reports a
        ' selection or "CANCELA".
        CarbonFind3.IniciaCarbonFind(5, True, tipobasedados, ConexaoClienteCrypt, 1)
        Me.CarbonFind3.Visible = True
        Me.TabBancodehoras.Visible = False
    End Sub

    Private Sub CarbonFind3_TextChanged(sender As Object, e As EventArgs) Handles CarbonFind3.TextChanged
        If CarbonFind3.Text <> "" Then
            Select Case CarbonFind3.Text
                Case Is = "CANCELA"
                    CarbonFind3.Visible = False
                    Me.TabBancodehoras.Visible = True
                Case Else
                    ' Writing the code here fires Txtcodfuncionario3_TextChanged, which loads the
                    ' employee and the start date.
                    Me.Txtcodfuncionario3.Text = CarbonFind3.codigolocalizado
                    Me.TabBancodehoras.Visible = True
                    CarbonFind3.Visible = False
            End Select
            CarbonFind3.Text = ""
        End If
    End Sub

    Private Sub Cmdabrecadastrofuncionario_Click(sender As Object, e As EventArgs) Handles Cmdabrecadastrofuncionario.Click
        Dim codigofuncionario As String
        codigofuncionario = Me.Txtcodfuncionario3.Text
        FrmTelaPrincipal.JanelaCarregadadosFuncionario(codigofuncionario)
    End Sub

    Private Sub Cmdimprimebancodehoras_Click(sender As Object, e As EventArgs) Handles Cmdimprimebancodehoras.Click
        Dim salvapos As Integer


        Dim textocabecalho As String = ""
        ' The HTML header reuses the label values from the last analysis, so it shows whatever
        ' those labels held when it was printed.
        textocabecalho = "<font face=""Arial""><font size=""4"" color=""blue"">Funcionário: " & Me.Txtcodfuncionario3.Text & " - " & Me.Txtnomefuncionario3.Text & "</font><br>"
        textocabecalho = textocabecalho & "<font face=""Arial""><font size=""3"" color=""black"">SALDO GERAL</font><br>"
        textocabecalho = textocabecalho & "<font face=""Arial""><font size=""2"" color=""red"">Total de Horas DEVEDORAS:" & Me.lblhorasdevedoras.Text & "</font><br>"
        textocabecalho = textocabecalho & "<font face=""Arial""><font size=""2"" color=""green"">Total de Horas EXTRAS:" & Me.lblhorasextras.Text & "</font><br>"
        ' Only "POSITIVO" gets green. Negative and neutral balances are printed in red.
        If UCase(Me.lblstatussaldo.Text) = "POSITIVO" Then
            textocabecalho = textocabecalho & "<font face=""Arial""><font size=""2"" color=""green"">SALDO FINAL :" & Me.lblsaldoatual.Text & " (" & Me.lblstatussaldo.Text & ")</font><br>"
        Else
            textocabecalho = textocabecalho & "<font face=""Arial""><font size=""2"" color=""red"">SALDO FINAL :" & Me.lblsaldoatual.Text & " (" & Me.lblstatussaldo.Text & ")</font><br>"

        End If
        ' codempresatmp is the company code stored when the employee was loaded.
        GerarRelatoriodeListaPadrao(codempresatmp, Nothing, Nothing, "Banco de Horas", Me.listabancodehoras, False, textocabecalho, True)


    End Sub

    Private Sub cmdincluibancodehoras_Click(sender As Object, e As EventArgs) Handles cmdincluibancodehoras.Click
        ' The event date must parse before anything is saved, for either the single-employee or
        ' the all-employees path.
        If Not IsDate(TxtDatadoevento.Text) Then

            Me.epErro.SetError(Me.TxtDatadoevento, "Data Inválida!")
            Exit Sub
        End If

        If Not Me.Chkeventoparatodos.Checked Then

            ' A numeric return from SalvarRegistroBancodeHoras counts as success. The fields are
            ' then locked, the list cleared, the first tab selected and the analysis rerun, which
            ' checks permission 136 again.
            If IsNumeric(SalvarRegistroBancodeHoras(Me.Lblcodigobanco.Text, Me.Txtcodfuncionario3.Text, Me.txthoras.Text, Me.Txtdescricaobanco.Text, Me.optsaldopositivo.Checked, Me.TxtDatadoevento.Text)) Then
                TravarTxts(Me)
                Me.listabancodehoras.Items.Clear()
                Me.TabBancodehoras.SelectedIndex = 0
                CliqueAnalisabanco()
            End If

        Else
            Dim resp As MsgBoxResult

            ' DefaultButton2 makes No the default answer, because this path writes an event for
            ' every employee.
            resp = MsgBox("Você marcou a opção para ADICIONAR evento para TODOS os funcionários!" & Chr(13) & "DESEJA CONTINUAR?  " & vbCr & "OBS: ESTA OPERAÇÃO NÃO PODERÁ SER DESFEITA!", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo, nomeaplicativo)

            If resp = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim ListadeTodososFuncionarios As List(Of String)

            ListadeTodososFuncionarios = New List(Of String)

            ' The last argument True asks for all employees. The result is read below as one flat
            ' list.
            ListadeTodososFuncionarios = classebuscafuncionarios.Retornadadosfuncionarios("", tipobasedados, ConexaoClienteCrypt, False, True)

            For i As Integer = 0 To ListadeTodososFuncionarios.Count - 1

                Dim refunc As String = ListadeTodososFuncionarios(i)
                If SalvarRegistroBancodeHoras("Novo registro", refunc, Me.txthoras.Text, Me.Txtdescricaobanco.Text, Me.optsaldopositivo.Checked, Me.TxtDatadoevento.Text) Then

                End If

                ' Together with the loop's own step, this moves i forward by 68 each pass. Entries
                ' 0, 68, 136 and so on are sent as the employee code, each saved as "Novo
                ' registro".
                i += 67

            Next


        End If

    End Sub

    Private Sub cmdexcluirbancodehoras_Click(sender As Object, e As EventArgs) Handles cmdexcluirbancodehoras.Click
        Dim resp As MsgBoxResult

        resp = MsgBox("Deseja Realmente Excluir o Evento " & Me.Lblcodigobanco.Text & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, nomeaplicativo)

        If resp = MsgBoxResult.No Then
            ' On No, only the toolbox status is reset.
            Me.LblStatus.Text = Mudastatustoolbox(0)
            Exit Sub

        End If

        ' Lblcodigobanco holds the code of the event being viewed and is converted to Integer for
        ' the delete.
        If classebuscabancodehoras.Excluirbancodehoras(CInt(Me.Lblcodigobanco.Text), tipobasedados, ConexaoClienteCrypt) Then
            FrmTelaPrincipal.StatusServidor.Text = "Evento Excluído com Sucesso!"
            Me.listabancodehoras.Items.Clear()
            ' After a delete, the totals are zeroed and the list cleared so no stale balance stays
            ' on screen until the user runs the analysis again.
            lblstatussaldo.Text = "Clique em Analisar"
            lblsaldoatual.Text = "00:00:00"
            lblhorasdevedoras.Text = "00:00:00"
            lblhorasextras.Text = "00:00:00"
            Me.TabBancodehoras.SelectedIndex = 0
        End If


    End Sub

    Private Sub NovocadastroEventoBancodehoras()
        ' "Novo Cadastro" in Lblcodigobanco marks the record as new. The fields are unlocked and
        ' stamped with the logged-in user's name and code.
        Me.Lblcodigobanco.Text = "Novo Cadastro"
        DesTravarTxts(Me)
        Me.TxtDatadoevento.Focus()
        Me.lblnomeusuario.Text = NomeUsuarioLogado
        Me.lblcodusuariologado.Text = CodigoUsuarioLogado

    End Sub

    Private Sub Cmdalteradatainicial_Click(sender As Object, e As EventArgs) Handles Cmdalteradatainicial.Click
        Alteradatainicio()
    End Sub


End Class
