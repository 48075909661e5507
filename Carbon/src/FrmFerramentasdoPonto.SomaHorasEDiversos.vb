' Handlers for a timekeeping tools form. They load an hours-bank event by code into its edit
' fields, fill reason combos on demand and act on a search control's result. They also add two
' time strings, sort the hours list by the clicked column, save one default option, and reload and
' check the employee list for a chosen company. All state is shared through the form's controls.
' For example, the event loader fills fields that the other handlers read, then switches the tab
' control to page 1.
Imports Carbon.FuncoesPrincipais


Partial Public Class FrmFerramentasdoPonto
    Inherits System.Windows.Forms.Form

    Private Sub Cmdabreevento_Click(sender As Object, e As EventArgs) Handles Cmdabreevento.Click
        Dim CodigoAbre As String = txtcodeventoabre.Text
        Dim arraybancodehoras As New List(Of String)
        ' Returns a list of strings. The empty list created above is replaced by it, so only the
        ' returned list's count and indexes matter.
        arraybancodehoras = classebuscabancodehoras.Retornadadosbancodehoras(CodigoAbre, tipobasedados, ConexaoClienteCrypt)
        ' A result with more than three elements counts as found. Fields used: 1 registration
        ' date, 3 description, 4 hours, 5 event date, 7 type, 8 user code.
        If arraybancodehoras.Count > 3 Then
            Lblcodigobanco.Text = CodigoAbre
            lbldatacadastroevento.Text = arraybancodehoras(1)
            TxtDatadoevento.Text = arraybancodehoras(5)
            Txtdescricaobanco.Text = arraybancodehoras(3)
            txthoras.Text = arraybancodehoras(4)
            Dim tipo_saldo As String = arraybancodehoras(7)
            ' tipo 0 marks a negative balance (SalvarRegistroBancodeHoras). Any other value,
            ' including empty, selects positive.
            If tipo_saldo = "0" Then
                optsaldonegativo.Checked = True
            Else
                optsaldopositivo.Checked = True
            End If
            lblcodusuariologado.Text = arraybancodehoras(8)
            ' The user name label is cleared rather than looked up; only the code from field 8 is
            ' shown.
            lblnomeusuario.Text = ""
            cmdexcluirbancodehoras.Enabled = True
            DesTravarTxts(Me)
            TxtDatadoevento.Focus()
            TabBancodehoras.SelectedIndex = 1
        Else
            ' On failure the message goes to the main form's status bar, and this form's fields
            ' keep whatever they held before.
            FrmTelaPrincipal.StatusServidor.Text = "Não foi possível Localizar evento de banco de horas com o código:" & CodigoAbre
        End If

    End Sub

    Private Sub txtcodfuncionario_GotFocus(sender As Object, e As EventArgs) Handles txtcodfuncionario.GotFocus
        txtcodfuncionario.ReadOnly = False
    End Sub

    Private Sub combootivoinclui_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combootivoinclui.SelectedIndexChanged

    End Sub

    Private Sub combootivoinclui_GotFocus(sender As Object, e As EventArgs) Handles combootivoinclui.GotFocus
        ' The list is filled only on first focus, while it is empty, so focusing again does not
        ' add duplicate items.
        If combootivoinclui.Items.Count = 0 Then
            Preenchecombosubcadastros(17, combootivoinclui, False, False)
        End If
    End Sub


    Private Sub combomotivodesconsidera_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combomotivodesconsidera.SelectedIndexChanged
        ' Same fill as the include combo, but run from a selection change and again only while the
        ' list has no items.
        If combomotivodesconsidera.Items.Count = 0 Then
            Preenchecombosubcadastros(17, combomotivodesconsidera, False, False)
        End If
    End Sub


    ''' <summary>
    ''' Adds two "h:mm:ss" strings through TimeSpan. For "01:30:00" plus "02:45:30", the start gives
    ''' 1, 30 and 0, the end gives 2, 45 and 30, and the result is "04:15:30".
    ''' </summary>
    Function somahoras(horainicio As String, horafinal As String) As String
        Dim resultado As String
        Dim hora, minuto, segundo As Integer
        ' The special cases are tested in order. A final of "::00" returns the start unchanged,
        ' even when the start is empty.
        If horafinal = "::00" Then
            resultado = horainicio
        ElseIf horainicio = "00:00:00" And horafinal = "00:00:00" Then
            resultado = "00:00:00"
        ElseIf horainicio = Nothing Then
            resultado = "00:00:00"
        ElseIf horafinal = Nothing Then
            resultado = "00:00:00"
        Else
            Dim PosHora As Integer
            Dim totalhoras As Integer = 0
            Dim totalminutos As Integer = 0
            Dim totalsegundos As Integer = 0
            Dim tempoinicial As New TimeSpan
            Dim tempofinal As New TimeSpan
            ' Hours are everything before the first colon, so they may have more than two digits.
            ' Minutes and seconds are the two characters after each colon, converted implicitly to
            ' Integer.
            PosHora = InStr(1, horainicio, ":")
            If PosHora > 0 Then
                hora = Mid(horainicio, 1, PosHora - 1)
            End If
            Dim posminuto As Integer = InStr(PosHora + 1, horainicio, ":")
            If posminuto > 0 Then
                minuto = Mid(horainicio, PosHora + 1, 2)
            End If

            segundo = Mid(horainicio, posminuto + 1, 2)

            ' The TimeSpan constructor carries overflow upward, so 75 minutes becomes 1 hour 15
            ' minutes.
            tempoinicial = New TimeSpan(hora, minuto, segundo)

            totalhoras = 0
            totalminutos = 0
            totalsegundos = 0
            PosHora = InStr(1, horafinal, ":")
            If PosHora > 0 Then
                totalhoras = Mid(horafinal, 1, PosHora - 1)
            End If
            posminuto = InStr(PosHora + 1, horafinal, ":")
            If posminuto > 0 Then
                totalminutos = Mid(horafinal, PosHora + 1, 2)
            End If

            totalsegundos = Mid(horafinal, posminuto + 1, 2)

            tempofinal = New TimeSpan(totalhoras, totalminutos, totalsegundos)
            ' TimeSpan.ToString adds a day part past 24 hours, so "20:00:00" plus "06:00:00"
            ' returns "1.02:00:00".
            resultado = tempofinal.Add(tempoinicial).ToString
        End If

        Return resultado

    End Function

    Private Sub comboempresas2_TextChanged(sender As Object, e As EventArgs) Handles comboempresas2.TextChanged

    End Sub

    Private Sub CarbonFind4_TextChanged(sender As Object, e As EventArgs) Handles CarbonFind4.TextChanged
        ' Clearing the text at the end raises this event again, and this guard makes that second
        ' call do nothing.
        If CarbonFind4.Text <> "" Then
            Select Case CarbonFind4.Text
                Case "CANCELA"
                    CarbonFind4.Visible = False
                    framecadastroapresentacoes.Visible = True
                    Framelocalizaapresantacoes.Visible = False
                Case Else
                    If IsNumeric(CarbonFind4.Text) Then
                        ' The justification is loaded by the control's codigolocalizado value, not
                        ' by the typed text. The text only has to be numeric to trigger the load.
                        CarregadadosJustificativa(CarbonFind4.codigolocalizado)
                        CarbonFind4.Visible = False
                        framecadastroapresentacoes.Visible = True
                        Framelocalizaapresantacoes.Visible = False
                    End If
            End Select
            ' Resetting the text lets the same value raise TextChanged next time.
            CarbonFind4.Text = ""
        End If
    End Sub

    Private Sub Txtcodfuncionario3_GotFocus(sender As Object, e As EventArgs) Handles Txtcodfuncionario3.GotFocus
        DesTravarTxts(Me)
    End Sub

    Private Sub TxtDatadoevento_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles TxtDatadoevento.MaskInputRejected

    End Sub

    Private Sub TxtDatadoevento_GotFocus(sender As Object, e As EventArgs) Handles TxtDatadoevento.GotFocus
        DesTravarTxts(Me)
    End Sub

    Private Sub listabancodehoras_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles listabancodehoras.ColumnClick
        ' The direction flips on every header click, even when a different column is clicked.
        If listabancodehoras.Sorting = SortOrder.Ascending Then
            listabancodehoras.Sorting = SortOrder.Descending
        Else
            listabancodehoras.Sorting = SortOrder.Ascending
        End If

        ' Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object. Setting this property immediately sorts the 
        ' ListView using the ListViewItemComparer object.
        listabancodehoras.ListViewItemSorter = New ListViewItemComparer(e.Column,
                                                          listabancodehoras.Sorting)
    End Sub

    Private Sub chkfaltabanco_CheckedChanged(sender As Object, e As EventArgs) Handles chkfaltabanco.CheckedChanged
        If chkfaltabanco.Checked = True Then
            ' The check state is written as option "99" on every change, so the saved value always
            ' matches the box.
            Configuracoes.Gravar_opcao_padrao("99", True, App_Path)
        Else
            Configuracoes.Gravar_opcao_padrao("99", False, App_Path)
        End If
    End Sub

    Private Sub chkselecionatodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkselecionatodos.CheckedChanged
        Dim indices As Integer
        ' Copies the select-all state to every row currently in the employee list.
        For indices = 0 To listafuncionarios.Items.Count - 1 Step 1
            listafuncionarios.Items(indices).Checked = chkselecionatodos.Checked
        Next
    End Sub

    Private Sub Cmdvolta01_Click(sender As Object, e As EventArgs) Handles Cmdvolta01.Click
        framelistafuncionarios.Visible = False
        framecadastroapresentacoes.Visible = True
    End Sub

    Private Sub comboempresas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboempresas.SelectedIndexChanged
        Dim CodigoEmpresaFiltro As String = ""
        ' The code is taken from two characters past the first hyphen, which skips a space.
        ' "EMPRESA X - 12" has its hyphen at position 11, so Mid from 13 gives "12".
        Dim posicaohifen As Integer = InStr(comboempresas.Text, "-")
        If posicaohifen > 0 Then
            CodigoEmpresaFiltro = Mid(comboempresas.Text, posicaohifen + 2)
        End If

        If comboempresas.Text = "TODAS AS EMPRESAS" Then
            ' The "all companies" entry passes an empty code, so no company filter is applied.
            CarregaListaFuncionarios(listafuncionarios, "", "")
        Else
            CarregaListaFuncionarios(listafuncionarios, CodigoEmpresaFiltro, "")
        End If

        lblnumfuncionarios.Text = listafuncionarios.Items.Count

        ' Setting False then True forces CheckedChanged to run even when the box was already
        ' checked, so every newly loaded row ends up checked.
        chkselecionatodos.Checked = False
        chkselecionatodos.Checked = True
    End Sub

End Class
