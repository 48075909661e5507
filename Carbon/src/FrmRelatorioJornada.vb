' Declares the fields of a Windows Forms form: labels, a panel holding a list view with ten column
' headers, three buttons, a checkbox, two CarbonFind controls and private class-level working
' variables.
Imports zalratec

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRelatorioJornada
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Friend WithEvents Label42 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents frameresumotodosfuncionarios As Panel
    Friend WithEvents cmdexportaarquivoeventos As Button
    Friend WithEvents cmdimprimeresumo As Button
    Friend WithEvents cmdvoltaresumo As Button
    Friend WithEvents lblresunodesc As Label
    ''' <summary>
    ''' WithEvents lets methods of this partial class handle its events through Handles clauses.
    ''' </summary>
    Friend WithEvents listaresumofuncionarios As ListView
    Friend WithEvents ColumnHeader19 As ColumnHeader
    Friend WithEvents ColumnHeader20 As ColumnHeader
    Friend WithEvents ColumnHeader29 As ColumnHeader
    Friend WithEvents ColumnHeader23 As ColumnHeader
    Friend WithEvents ColumnHeader24 As ColumnHeader
    Friend WithEvents ColumnHeader25 As ColumnHeader
    Friend WithEvents ColumnHeader26 As ColumnHeader
    Friend WithEvents ColumnHeader27 As ColumnHeader
    Friend WithEvents ColumnHeader28 As ColumnHeader
    Friend WithEvents colhorasextrasparcial As ColumnHeader
    Friend WithEvents chkgeratodosfuncionarios As CheckBox
    Friend WithEvents CarbonCarregando1 As CarbonFind.CarbonCarregando
    Friend WithEvents CarbonFind2 As CarbonFind.CarbonFind

    'DECLARACAO DE VARIAVEIS INTERNAS PARA USO DO MODULO.

    Dim tudook As Boolean
    ''' <summary>
    ''' Dim at class level makes these fields Private; tudook starts False and strdiasemferias
    ''' starts as Nothing until assigned.
    ''' </summary>
    Dim strdiasemferias As String

    ''' <summary>
    ''' Starts at 0 for each new form instance.
    ''' </summary>
    Dim contador As Integer

    'DECLARACAO DAS CLASSES DE BUSCA DE DADOS

    Dim novox, itematual As Integer

    ''' <summary>
    ''' Nothing until first assigned.
    ''' </summary>
    Dim datasfalta As String

End Class
