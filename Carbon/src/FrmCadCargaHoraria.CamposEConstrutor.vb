' Declares the form's shared fields, a constructor that builds its controls, and a Dispose
' override that releases designer components before handing off to the base form.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.ComponentModel.Design
Imports zalratec

Partial Public Class FrmCadCargaHoraria
    Inherits System.Windows.Forms.Form

    Dim classebuscaferias As New Dadosferias
    Dim classebuscafuncionarios As New Dadosfuncionarios
    Dim classebuscasubcadastros As New Dadossubcadastros
    Dim classebuscaferiados As New Dadosferiados
    Dim classebuscacargahoraria As New Dadoscargahorarias
    Dim classebuscaintervalos As New Dadospreassinalados
    Dim classebuscahorarios As New Dadoshorarios
    Dim classebuscacargapormes As New Dadoscargapormes
    Dim classebuscausuarios As New Dadosusuarios
    Dim carregandocondicoes As Boolean = True
    Dim listaferiados As New List(Of String)
    Dim codigocargafunc As String = ""
    Public listatodosferiadoscadastrados As New List(Of String)
    Dim corselecionada As Boolean = False
    ''' <summary>
    ''' In Visual Basic the bound is the upper index, so this holds 32 strings, indexes 0 through
    ''' 31.
    ''' </summary>
    Dim dadosdias(31) As String
    Dim listahorariostmp As New List(Of String)
    Dim listaescalapormes As New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal (disposing True), not from
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, base disposal still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

End Class
