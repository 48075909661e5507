Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports zalratec

Public Class RelatoriosTests

    <Fact>
    Public Sub Horas_AtravessamAMeiaNoiteEPassamDe24()
        Dim relatorios As New Relatorios
        Assert.Equal("08:00:00", relatorios.Difhoras("22:00:00", #6:00:00 AM#))
        Assert.Equal("00:02:00", relatorios.Difhoras("23:59:00", #12:01:00 AM#))
        Assert.Equal("07:00:00", relatorios.tempototalasertrabalhadoch("22:00", "02:00", "03:00", "06:00"))
        Assert.Equal("04:00:00", relatorios.tempototalasertrabalhadoch("08:00", "12:00", "  :  ", ":"))
        Dim soma As String = relatorios.somahoras("20:00:00", "06:30:00")
        Assert.Equal("1.02:30:00", soma)
        Assert.Equal("26:30:00", relatorios.convertetempototalemhoras(soma))
        Assert.Equal("18:15", relatorios.diferencadehoras("26:30:00", "08:15:00"))
        Assert.Equal("18:15", relatorios.diferencadehoras("08:15:00", "26:30"))
    End Sub

    ''' <summary>
    ''' Lists as the Dados* classes return them: one employee on schedule 1, whose March 2024
    ''' roster sets CH 0001 (08-12, 13-17) on weekdays and 0000 on weekends.
    ''' </summary>
    Private Function Funcionario(codigo As String, nome As String, cargahoraria As String) As List(Of String)
        Dim registro As List(Of String) = Enumerable.Repeat("", 68).ToList
        registro(0) = codigo : registro(3) = nome : registro(57) = "1" : registro(58) = cargahoraria : registro(59) = "0"
        Return registro
    End Function

    Private Function EscalaDeMarco(cargahoraria As String, ch As String) As List(Of String)
        Dim escala As New List(Of String)
        For dia = 1 To 31
            Dim semana As DayOfWeek = New Date(2024, 3, dia).DayOfWeek
            escala.Add(If(semana = DayOfWeek.Saturday Or semana = DayOfWeek.Sunday, "0000", ch))
        Next
        escala.AddRange({"3", "2024", cargahoraria, "032024" & cargahoraria})
        Return escala
    End Function

    Private Sub Marca(lista As List(Of String), funcionario As String, data As String, ParamArray horas() As String)
        For Each hora In horas
            lista.AddRange({CStr(lista.Count \ 6 + 1), data, hora, funcionario, "", "2"})
        Next
    End Sub

    <Fact>
    Public Sub BancoDeHoras_UmaSemanaComToleranciaFaltaEEvento()
        Dim inseridos As New List(Of String)
        Marca(inseridos, "1", "04/03/2024", "08:00", "12:00", "13:00", "17:30")
        Marca(inseridos, "1", "05/03/2024", "08:00", "12:00", "13:00", "16:00")
        Marca(inseridos, "1", "07/03/2024", "08:00", "12:00", "13:00", "17:05")
        Marca(inseridos, "1", "08/03/2024", "08:00", "12:00", "13:00", "17:00")
        Dim horarios As New List(Of String) From {"1", "0001", "#FFFFFF", "08:00", "12:00", "13:00", "17:00"}
        Dim eventos As New List(Of String) From {"5", "08/03/2024", "1", "COMPENSAÇÃO", "02:00:00", "07/03/2024", "07/03/2024", "0", "9"}
        Dim vazia As New List(Of String)

        Dim banco As ListView = New Relatorios().Analisabancodehoras("1", #3/4/2024#, Funcionario("1", "ANA", "1"), vazia, vazia, vazia, vazia, vazia,
                                                                       EscalaDeMarco("1", "0001"), horarios, eventos, "10/03/2024", True, True, inseridos, 10, vazia)
        ' Monday +0:30, Tuesday -1:00, Wednesday absent (not deducted), Thursday 5 min inside the
        ' tolerance, Friday exact, the event -2:00 on Thursday.
        Dim linhas = banco.Items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(3).Text & " " & item.SubItems(4).Text & " " & item.SubItems(5).Text & item.SubItems(6).Text & " " & item.SubItems(7).Text).ToList
        Assert.Equal({"04/03/2024 HORAS EXTRAS +00:30:00 +00:30:00",
                      "05/03/2024 HORAS DEVEDORAS -01:00:00 -00:30:00",
                      "06/03/2024 FALTA - NÃO DESCONTADO 08:00:00 -00:30:00",
                      "07/03/2024 COMPENSAÇÃO -02:00:00 -02:30:00"}, linhas)
        Assert.Equal("0001", banco.Items(2).SubItems(9).Text)
        Assert.Equal("5", banco.Items(3).SubItems(1).Text)

        banco = New Relatorios().Analisabancodehoras("1", #3/4/2024#, Funcionario("1", "ANA", "1"), vazia, vazia, vazia, vazia, vazia,
                                                     EscalaDeMarco("1", "0001"), horarios, eventos, "10/03/2024", False, True, inseridos, 10, vazia)
        Assert.Equal("-", banco.Items(2).SubItems(5).Text)
        Assert.Equal("-10:30:00", banco.Items(3).SubItems(7).Text)

        Dim erro As ListView = New Relatorios().Analisabancodehoras("1", #3/4/2024#, Funcionario("1", "ANA", "1"), vazia, vazia, vazia, vazia, vazia,
                                                                      EscalaDeMarco("1", "0001"), horarios, eventos, "10/03/2024", True, True,
                                                                      New List(Of String) From {"ERRO", "sem conexão", "5"}, 10, vazia)
        Assert.Equal({"ERRO", "sem conexão", "5"}, erro.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
    End Sub

End Class
