''' <summary>
''' Painel de busca que os formulários do Carbon hospedam. O resultado volta pelo Text: o código do
''' registro escolhido (também em codigolocalizado, gravado antes), ou "CANCELA" ao fechar. Preparar o
''' painel não muda o Text, porque os hosts tomam qualquer outro texto como uma escolha.
''' </summary>
Public Class CarbonFind
    ''' <summary>
    ''' Código do registro escolhido. Fica pronto antes de o Text mudar.
    ''' </summary>
    Public codigolocalizado As String = ""

    Dim tipobusca As Integer
    Dim somenteativos As Boolean
    Dim tipobasedados As Integer
    Dim ConexaoClienteCrypt As String
    ' The fields each Localizar* method returns per record, in list order. A field's index is also the
    ' search mode for it, and the second field is always the code.
    Dim campos() As String = {"Nome", "Código"}
    Dim Classelocaliza As New zalratec.FuncoesLocaliza

    ''' <summary>
    ''' Prepara a busca de um tipo de registro (os tipobusca de zalratec.FuncoesLocaliza). Callers pass
    ''' modo 1 or 2; nothing in the search depends on it.
    ''' </summary>
    Public Sub IniciaCarbonFind(tipobusca As Integer, somenteativos As Boolean, tipobasedados As Integer, ConexaoClienteCrypt As String, modo As Integer)
        Me.tipobusca = tipobusca
        Me.somenteativos = somenteativos
        Me.tipobasedados = tipobasedados
        Me.ConexaoClienteCrypt = ConexaoClienteCrypt

        Select Case tipobusca
            Case 1
                lbltitulo.Text = "Localizar Clientes"
                campos = {"Razão Social", "Código", "CNPJ", "E-mail", "Responsável"}
            Case 3
                lbltitulo.Text = "Localizar Usuários"
                campos = {"Nome", "Código", "CPF"}
            Case 4
                lbltitulo.Text = "Localizar Serviços"
                campos = {"Nome", "Código", "Código de Barras"}
            Case 5
                lbltitulo.Text = "Localizar Funcionários"
                campos = {"Nome", "Código", "Telefone", "CPF", "PIS", "Código de Barras", "Banco"}
            Case 6
                lbltitulo.Text = "Localizar Cargas Horárias"
                campos = {"Nome", "Código"}
            Case 8
                lbltitulo.Text = "Localizar Empresas"
                campos = {"Razão Social", "Código", "CNPJ", "Responsável", "Nome Fantasia"}
            Case 30
                lbltitulo.Text = "Localizar Justificativas"
                campos = {"Descrição", "Código", "Cód. Funcionário", "Data Início"}
            Case 31
                lbltitulo.Text = "Localizar Férias"
                campos = {"Observação", "Código", "Cód. Funcionário", "Início"}
            Case Else
                lbltitulo.Text = "Localizar Registros"
                campos = {"Nome", "Código"}
        End Select

        combocampo.Items.Clear()
        combocampo.Items.AddRange(campos)
        combocampo.SelectedIndex = 0

        listaresultado.ListViewItemSorter = Nothing
        listaresultado.Sorting = SortOrder.None
        listaresultado.Items.Clear()
        listaresultado.Columns.Clear()
        For Each campo In campos
            listaresultado.Columns.Add(campo, 120)
        Next
        listaresultado.Columns(0).Width = 220

        txtbusca.Text = ""
        lblmensagem.Text = ""
        codigolocalizado = ""
        ' Focus() on the control lands on the search box.
        Me.ActiveControl = txtbusca
    End Sub

    ''' <summary>
    ''' Busca pelo campo escolhido o texto digitado (vazio lista todos) e preenche a lista.
    ''' </summary>
    Public Sub Buscar()
        listaresultado.Items.Clear()
        lblmensagem.Text = ""
        Dim lista As List(Of String)
        Try
            lista = Classelocaliza.RealizabuscaeRetornaLista(tipobusca, combocampo.SelectedIndex, txtbusca.Text, somenteativos, tipobasedados, ConexaoClienteCrypt)
        Catch ex As Exception
            lblmensagem.Text = "ERRO: " & ex.Message
            Exit Sub
        End Try

        ' A code search with non-numeric text returns only "ERRO" and the message.
        If lista.Count > 1 AndAlso lista(0) = "ERRO" AndAlso Not IsNumeric(lista(1)) Then
            lblmensagem.Text = lista(1)
            Exit Sub
        End If

        Dim passo As Integer = campos.Length
        listaresultado.BeginUpdate()
        For i = 0 To lista.Count - passo Step passo
            Dim item As New ListViewItem(lista(i))
            For j = 1 To passo - 1
                item.SubItems.Add(lista(i + j))
            Next
            listaresultado.Items.Add(item)
        Next
        listaresultado.EndUpdate()

        lblmensagem.Text = "Registros Encontrados: " & listaresultado.Items.Count
        If listaresultado.Items.Count > 0 Then
            listaresultado.Items(0).Selected = True
        End If
    End Sub

    Private Sub Selecionaregistro()
        If listaresultado.SelectedItems.Count = 0 Then Exit Sub
        codigolocalizado = listaresultado.SelectedItems(0).SubItems(1).Text
        Retorna(codigolocalizado)
    End Sub

    ''' <summary>
    ''' Sets Text to the result. A Text equal to the current one raises no TextChanged, so then the
    ''' event is raised directly: a host that never clears Text still hears a second pick or cancel.
    ''' </summary>
    Private Sub Retorna(valor As String)
        If Me.Text = valor Then
            OnTextChanged(EventArgs.Empty)
        Else
            Me.Text = valor
        End If
    End Sub

    Private Sub cmdbuscar_Click(sender As Object, e As EventArgs) Handles cmdbuscar.Click
        Buscar()
    End Sub

    Private Sub cmdselecionar_Click(sender As Object, e As EventArgs) Handles cmdselecionar.Click
        Selecionaregistro()
    End Sub

    Private Sub cmdfechar_Click(sender As Object, e As EventArgs) Handles cmdfechar.Click
        Retorna("CANCELA")
    End Sub

    Private Sub listaresultado_DoubleClick(sender As Object, e As EventArgs) Handles listaresultado.DoubleClick
        Selecionaregistro()
    End Sub

    Private Sub txtbusca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtbusca.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                Buscar()
                If listaresultado.Items.Count > 0 Then listaresultado.Focus()
            Case Keys.Escape
                Retorna("CANCELA")
        End Select
    End Sub

    Private Sub listaresultado_KeyDown(sender As Object, e As KeyEventArgs) Handles listaresultado.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                Selecionaregistro()
            Case Keys.Escape
                Retorna("CANCELA")
        End Select
    End Sub

    Private Sub listaresultado_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles listaresultado.ColumnClick
        ' Determina se a lista está ordenada crescente/decrescente então alterna
        If listaresultado.Sorting = SortOrder.Ascending Then
            listaresultado.Sorting = SortOrder.Descending
        Else
            listaresultado.Sorting = SortOrder.Ascending
        End If
        listaresultado.ListViewItemSorter = New ListViewItemComparer(e.Column, listaresultado.Sorting)
    End Sub
End Class
