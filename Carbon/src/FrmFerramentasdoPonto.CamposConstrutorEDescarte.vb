' Declares the form's shared data-access objects, lists and day array, the constructor that builds
' the designer layout, and the dispose override. Field initializers run before
' InitializeComponent, so these objects exist before any control is created.
Imports zalratec
Partial Public Class FrmFerramentasdoPonto
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Dim classebuscafuncionarios As New Dadosfuncionarios
    Dim classebuscainseridos As New Dadosinseridos
    Dim classebuscadesconsiderados As New Dadosdesconsiderados
    Dim classebuscaapresentacoes As New Dadosapresentacoes
    Dim classebuscapreassinalados As New Dadospreassinalados
    Dim classebuscahorarios As New Dadoshorarios
    Dim classebuscausuarios As New Dadosusuarios
    Dim classebuscaempresas As New Dadosempresas
    Dim Classebuscaferiados As New Dadosferiados
    Dim classebuscaFerias As New Dadosferias
    Dim classebuscaassinalados As New Dadospreassinalados
    Dim classebuscacargapormes As New Dadoscargapormes
    Dim classebuscabancodehoras As New Dadosbancodehoras

    Dim listaoriginal3 As New List(Of String)
    Dim listaCHCompleta As New List(Of String)

    ''' <summary>
    ''' With an upper bound of 31 the array has 32 slots, indices 0 to 31, and each starts as
    ''' Nothing.
    ''' </summary>
    Public dadosdias(31) As String
    Dim cargahorariafuncionario As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, as on a finalizer call, the components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
