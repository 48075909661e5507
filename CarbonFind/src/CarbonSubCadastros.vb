''' <summary>
''' Editor das listas de sub-cadastros (tabela subcadastros) de um tipo: 5 setores, 11 motivos de
''' justificativas, 17 motivos de ajuste do ponto. Fechar põe "CANCELA" no Text.
''' </summary>
Public Class CarbonSubCadastros
    ''' <summary>
    ''' The register type given at start: it picks the entries listed and is written into each new
    ''' entry, so one window edits one type only.
    ''' </summary>
    Dim tipo As Integer
    Dim tipobasedados As Integer
    Dim ConexaoClienteCrypt As String
    ''' <summary>
    ''' All reads and writes go through this one zalratec.Dadossubcadastros instance, using the
    ''' stored tipobasedados and ConexaoClienteCrypt.
    ''' </summary>
    Dim Classesubcadastros As New zalratec.Dadossubcadastros

    ''' <summary>
    ''' Must run before any button is used, since every handler relies on the fields set here. An
    ''' unknown tipo still loads its entries, under the generic title.
    ''' </summary>
    Public Sub IniciaJanelaSubCadastros(tipo As Integer, tipobasedados As Integer, ConexaoClienteCrypt As String)
        Me.tipo = tipo
        Me.tipobasedados = tipobasedados
        Me.ConexaoClienteCrypt = ConexaoClienteCrypt
        Select Case tipo
            Case 5
                lbltitulo.Text = "Setores da Empresa"
            Case 11
                lbltitulo.Text = "Motivos de Justificativas"
            Case 17
                lbltitulo.Text = "Motivos de Ajuste do Ponto"
            Case Else
                lbltitulo.Text = "Sub-cadastros"
        End Select
        txtdescricao.Text = ""
        Carregalista()
    End Sub

    ''' <summary>
    ''' Lists the entries of the tipo. Each row keeps its subcadastrosObj in Tag, so a rename saves
    ''' valor and valor2 unchanged.
    ''' </summary>
    Private Sub Carregalista()
        listasubcadastros.Items.Clear()
        ' The list comes back flat; when its first item is "ERRO", the second item is the message
        ' and the rows are not loaded.
        Dim lista As List(Of String) = Classesubcadastros.Retornadadossubcadastros("", tipo, tipobasedados, ConexaoClienteCrypt)
        If lista.Count > 0 AndAlso lista(0) = "ERRO" Then
            lblmensagem.Text = "ERRO: " & lista(1)
            Exit Sub
        End If
        ' Five items a row: codigo, tipo, descricao, valor, valor2.
        For i = 0 To lista.Count - 5 Step 5
            ' The bound Count - 5 keeps i + 4 inside the list: 12 items give rows at 0 and 5, the
            ' last two items are dropped, and fewer than five items give no rows.
            Dim registro As New zalratec.Dadossubcadastros.subcadastrosObj
            registro.codigo = lista(i)
            registro.tipo = lista(i + 1)
            registro.descricao = lista(i + 2)
            registro.valor = lista(i + 3)
            registro.valor2 = lista(i + 4)
            Dim item As New ListViewItem(lista(i))
            item.SubItems.Add(registro.descricao)
            item.Tag = registro
            listasubcadastros.Items.Add(item)
        Next
        ' The count overwrites lblmensagem, so each handler reloads first and only then writes its
        ' own result or error.
        lblmensagem.Text = "Total de Registros: " & listasubcadastros.Items.Count
    End Sub

    Private Sub listasubcadastros_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listasubcadastros.SelectedIndexChanged
        If listasubcadastros.SelectedItems.Count = 0 Then Exit Sub
        ' Copying the description into the box is what lets Alterar edit the chosen entry in
        ' place.
        txtdescricao.Text = listasubcadastros.SelectedItems(0).SubItems(1).Text
    End Sub

    Private Sub cmdincluir_Click(sender As Object, e As EventArgs) Handles cmdincluir.Click
        If Trim(txtdescricao.Text) = "" Then
            lblmensagem.Text = "Informe a Descrição!"
            txtdescricao.Focus()
            Exit Sub
        End If
        ' The next code is the highest in the table plus one; -1 means the table could not be read.
        Dim maiorcodigo As Integer = Classesubcadastros.RetornaMaiorcodigoCadastradoSubcadastros(tipobasedados, ConexaoClienteCrypt)
        If maiorcodigo < 0 Then
            lblmensagem.Text = "ERRO: Não foi possível ler os Subcadastros!"
            Exit Sub
        End If
        Dim registro As New zalratec.Dadossubcadastros.subcadastrosObj
        ' Example: with 7 as the highest code, the new entry gets 8.
        registro.codigo = maiorcodigo + 1
        registro.tipo = tipo
        registro.descricao = Trim(txtdescricao.Text)
        ' "1" means saved; any other text is shown as it came back.
        Dim resultado As String = Classesubcadastros.Gravarsubcadastros(registro, tipobasedados, ConexaoClienteCrypt)
        Carregalista()
        If resultado <> "1" Then lblmensagem.Text = resultado Else txtdescricao.Text = ""
    End Sub

    Private Sub cmdalterar_Click(sender As Object, e As EventArgs) Handles cmdalterar.Click
        If listasubcadastros.SelectedItems.Count = 0 Or Trim(txtdescricao.Text) = "" Then
            lblmensagem.Text = "Selecione o Registro e informe a Descrição!"
            Exit Sub
        End If
        ' The Tag object built by Carregalista is changed directly; the reload that follows
        ' replaces it with fresh rows.
        Dim registro As zalratec.Dadossubcadastros.subcadastrosObj = listasubcadastros.SelectedItems(0).Tag
        registro.descricao = Trim(txtdescricao.Text)
        Dim resultado As String = Classesubcadastros.Atualizarsubcadastros(registro, tipobasedados, ConexaoClienteCrypt)
        Carregalista()
        If resultado <> "1" Then lblmensagem.Text = resultado Else txtdescricao.Text = ""
    End Sub

    Private Sub cmdexcluir_Click(sender As Object, e As EventArgs) Handles cmdexcluir.Click
        If listasubcadastros.SelectedItems.Count = 0 Then
            lblmensagem.Text = "Selecione o Registro!"
            Exit Sub
        End If
        Dim item As ListViewItem = listasubcadastros.SelectedItems(0)
        If MsgBox("Deseja realmente EXCLUIR " & item.SubItems(1).Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, lbltitulo.Text) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The entry is removed by item.Text, the code shown in the first column.
        Dim excluido As Boolean = Classesubcadastros.Excluirsubcadastros(item.Text, tipobasedados, ConexaoClienteCrypt)
        Carregalista()
        If Not excluido Then lblmensagem.Text = "ERRO: Não foi possível EXCLUIR o Subcadastro!" Else txtdescricao.Text = ""
    End Sub

    Private Sub cmdfechar_Click(sender As Object, e As EventArgs) Handles cmdfechar.Click
        ' Closing signals the host through Text, the same "CANCELA" that the other Carbon panels
        ' use.
        Me.Text = "CANCELA"
    End Sub
End Class
