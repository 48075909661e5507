Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Responde às janelas modais (MsgBox, InputBox, diálogos) que o código abre durante um teste, como o
''' usuário faria, e guarda o texto de cada uma. Criar antes da chamada, no mesmo thread; Dispose depois.
''' </summary>
Public Class Modais
    Implements IDisposable

    Public ReadOnly Textos As New List(Of String)
    Public Resposta As DialogResult
    Public TextoDigitado As String = ""
    Private WithEvents Relogio As New Timer With {.Interval = 50}

    Public Sub New(Optional resposta As DialogResult = DialogResult.OK)
        Me.Resposta = resposta
        Relogio.Start()
    End Sub

    Private Sub Relogio_Tick(sender As Object, e As EventArgs) Handles Relogio.Tick
        For Each janela As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not janela.Modal OrElse janela.IsDisposed Then Continue For
            Dim campo As FieldInfo = janela.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim rotulos = String.Join(" ", janela.Controls.OfType(Of Label)().Select(Function(r) r.Text))
            Textos.Add(If(campo IsNot Nothing, CStr(campo.GetValue(janela)), If(rotulos <> "", rotulos, janela.Text)))
            For Each caixa In janela.Controls.OfType(Of TextBox)()
                caixa.Text = TextoDigitado
            Next
            janela.DialogResult = Resposta
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Relogio.Dispose()
    End Sub
End Class
