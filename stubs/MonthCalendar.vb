' Stand-in for Pabo.Calendar.MonthCalendar (MonthCalendar.dll), a calendar control that no registry
' serves. It shows one month as a grid of six weeks, moves between months with the arrows of its
' header (MonthChanged), selects the day clicked and raises DayClick, and paints the colours, text and
' ImageList image of the DateItems that the code adds. Only one day is selected at a time.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.Windows.Forms

Namespace Pabo.Calendar

    ''' <summary>
    ''' Lays out one month as 42 cells in 7 columns and 6 rows, and uses the same layout rectangles
    ''' both to paint and to turn a click back into a cell. The grid begins on the culture's first
    ''' weekday: it starts (DayOfWeek of day 1 − FirstDayOfWeek + 7) Mod 7 days before day 1, so a
    ''' month whose day 1 falls on a Wednesday, with Sunday first, starts three days early. The
    ''' header, the weekday row, the grid and the optional footer are stacked from top to bottom.
    ''' Each cell gets an integer share of the grid's width and height. Month changes, from
    ''' SelectDate and from the arrows, go through MostrarMes, which raises MonthChanged only when
    ''' the month differs. Date items are kept one per calendar day, keyed by the date without its
    ''' time.
    ''' </summary>
    Public Enum mcSelectionMode
        One
    End Enum

    Public Class DateItem
        Public Property [Date] As Date
        Public Property BackColor1 As Color
        Public Property BackColor2 As Color
        Public Property ImageListIndex As Integer = -1
        Public Property Text As String = ""
    End Class

    Public Class DayClickEventArgs
        Inherits EventArgs

        Friend Sub New(dia As Date)
            [Date] = dia
        End Sub

        Public ReadOnly Property [Date] As Date
    End Class

    Public Class MonthChangedEventArgs
        Inherits EventArgs

        Friend Sub New(mes As Integer, ano As Integer)
            Month = mes
            Year = ano
        End Sub

        Public ReadOnly Property Month As Integer
        Public ReadOnly Property Year As Integer
    End Class

    ''' <summary>
    ''' The month shown. Setting it moves the view without raising MonthChanged.
    ''' </summary>
    Public Class ActiveMonth
        Private ReadOnly dono As MonthCalendar
        Private mes As Integer = Date.Today.Month
        Private ano As Integer = Date.Today.Year

        Friend Sub New(calendario As MonthCalendar)
            dono = calendario
        End Sub

        Public Property Month As Integer
            Get
                Return mes
            End Get
            Set(value As Integer)
                If value < 1 OrElse value > 12 Then Throw New ArgumentOutOfRangeException(NameOf(Month))
                mes = value
                dono.Invalidate()
            End Set
        End Property

        Public Property Year As Integer
            Get
                Return ano
            End Get
            Set(value As Integer)
                If value < 1 OrElse value > 9999 Then Throw New ArgumentOutOfRangeException(NameOf(Year))
                ano = value
                dono.Invalidate()
            End Set
        End Property
    End Class

    Public Class HeaderProperties
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        Public Property TextColor As Color = SystemColors.HighlightText
    End Class

    Public Class FooterProperties
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
    End Class

    Public Class WeekdaysProperties
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.25!)
    End Class

    ''' <summary>
    ''' Week numbers are not shown; the font is kept as set.
    ''' </summary>
    Public Class WeeknumbersProperties
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.25!)
    End Class

    Public Class MonthProperties
        Public Property BackgroundImage As Image
        Public Property DateFont As Font = New Font("Microsoft Sans Serif", 8.25!)
        Public Property TextFont As Font = New Font("Microsoft Sans Serif", 8.25!)
    End Class

    Public Class MonthCalendar
        Inherits Control

        Public Event MonthChanged(sender As Object, e As MonthChangedEventArgs)
        Public Event DayClick(sender As Object, e As DayClickEventArgs)

        Private Const SETA As Integer = 22
        Private ReadOnly itens As New Dictionary(Of Date, DateItem)
        Private selecionada As Date?
        Private _culture As CultureInfo = CultureInfo.CurrentCulture

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = SystemColors.Window
            ActiveMonth = New ActiveMonth(Me)
        End Sub

        Public ReadOnly Property ActiveMonth As ActiveMonth
        Public ReadOnly Property Header As New HeaderProperties
        Public ReadOnly Property Footer As New FooterProperties
        Public ReadOnly Property Weekdays As New WeekdaysProperties
        Public ReadOnly Property Weeknumbers As New WeeknumbersProperties
        Public ReadOnly Property Month As New MonthProperties
        Public Property ImageList As ImageList
        Public Property MinDate As Date = Date.MinValue
        Public Property MaxDate As Date = Date.MaxValue
        Public Property SelectionMode As mcSelectionMode = mcSelectionMode.One
        Public Property SelectTrailingDates As Boolean = True
        Public Property ShowTrailingDates As Boolean = True
        Public Property ShowToday As Boolean = True
        Public Property ShowFooter As Boolean = True

        ''' <summary>
        ''' Names the months and weekdays and sets the first day of the week.
        ''' </summary>
        Public Property Culture As CultureInfo
            Get
                Return _culture
            End Get
            Set(value As CultureInfo)
                _culture = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The 42 days of the grid, week by week, from the first cell on.
        ''' </summary>
        Public ReadOnly Property Dates As Date()
            Get
                Dim primeiro As New Date(ActiveMonth.Year, ActiveMonth.Month, 1)
                Dim recuo As Integer = (CInt(primeiro.DayOfWeek) - CInt(_culture.DateTimeFormat.FirstDayOfWeek) + 7) Mod 7
                Dim dias(41) As Date
                For i As Integer = 0 To 41
                    dias(i) = primeiro.AddDays(i - recuo)
                Next
                Return dias
            End Get
        End Property

        Public ReadOnly Property SelectedDates As List(Of Date)
            Get
                Dim lista As New List(Of Date)
                If selecionada.HasValue Then lista.Add(selecionada.Value)
                Return lista
            End Get
        End Property

        ''' <summary>
        ''' Selects the day and shows its month, raising MonthChanged when the month shown changes.
        ''' A day outside MinDate..MaxDate is not selected.
        ''' </summary>
        Public Sub SelectDate(dia As Date)
            If Not DentroDoPeriodo(dia) Then Exit Sub
            selecionada = dia.Date
            MostrarMes(dia.Month, dia.Year)
            Invalidate()
        End Sub

        Public Sub ResetDateInfo()
            itens.Clear()
            Invalidate()
        End Sub

        ''' <summary>
        ''' A later item for the same day takes the place of the earlier one.
        ''' </summary>
        Public Sub AddDateInfo(item As DateItem)
            itens(item.Date.Date) = item
            Invalidate()
        End Sub

        Private Function DentroDoPeriodo(dia As Date) As Boolean
            Return dia.Date >= MinDate.Date AndAlso dia.Date <= MaxDate.Date
        End Function

        Private Sub MostrarMes(mes As Integer, ano As Integer)
            If mes = ActiveMonth.Month AndAlso ano = ActiveMonth.Year Then Exit Sub
            ActiveMonth.Year = ano
            ActiveMonth.Month = mes
            RaiseEvent MonthChanged(Me, New MonthChangedEventArgs(mes, ano))
        End Sub

#Region "Layout and painting"

        Private Function AreaCabecalho() As Rectangle
            Return New Rectangle(0, 0, ClientSize.Width, Math.Max(SETA, Header.Font.Height + 8))
        End Function

        Private Function AreaDiasSemana() As Rectangle
            Return New Rectangle(0, AreaCabecalho().Bottom, ClientSize.Width, Weekdays.Font.Height + 4)
        End Function

        Private Function AreaRodape() As Rectangle
            Dim altura As Integer = If(ShowFooter, Footer.Font.Height + 6, 0)
            Return New Rectangle(0, ClientSize.Height - altura, ClientSize.Width, altura)
        End Function

        Private Function AreaGrade() As Rectangle
            Dim topo As Integer = AreaDiasSemana().Bottom
            Return New Rectangle(0, topo, ClientSize.Width, Math.Max(0, AreaRodape().Top - topo))
        End Function

        Private Function AreaCelula(indice As Integer) As Rectangle
            Dim grade As Rectangle = AreaGrade()
            Dim coluna As Integer = indice Mod 7
            Dim linha As Integer = indice \ 7
            Dim x0 As Integer = grade.Left + grade.Width * coluna \ 7
            Dim x1 As Integer = grade.Left + grade.Width * (coluna + 1) \ 7
            Dim y0 As Integer = grade.Top + grade.Height * linha \ 6
            Dim y1 As Integer = grade.Top + grade.Height * (linha + 1) \ 6
            Return New Rectangle(x0, y0, x1 - x0, y1 - y0)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim formato As DateTimeFormatInfo = _culture.DateTimeFormat
            Dim centro As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}

            Dim cabecalho As Rectangle = AreaCabecalho()
            g.FillRectangle(SystemBrushes.Highlight, cabecalho)
            Using pincel As New SolidBrush(Header.TextColor)
                g.DrawString(formato.GetMonthName(ActiveMonth.Month) & " " & ActiveMonth.Year, Header.Font, pincel, cabecalho, centro)
                g.DrawString("<", Header.Font, pincel, New Rectangle(0, 0, SETA, cabecalho.Height), centro)
                g.DrawString(">", Header.Font, pincel, New Rectangle(cabecalho.Width - SETA, 0, SETA, cabecalho.Height), centro)
            End Using

            Dim semana As Rectangle = AreaDiasSemana()
            For coluna As Integer = 0 To 6
                Dim diasemana As Integer = (CInt(formato.FirstDayOfWeek) + coluna) Mod 7
                Dim area As New Rectangle(semana.Left + semana.Width * coluna \ 7, semana.Top, semana.Width \ 7, semana.Height)
                g.DrawString(formato.AbbreviatedDayNames(diasemana), Weekdays.Font, SystemBrushes.ControlText, area, centro)
            Next
            g.DrawLine(SystemPens.ControlDark, semana.Left, semana.Bottom - 1, semana.Right, semana.Bottom - 1)

            If Month.BackgroundImage IsNot Nothing Then g.DrawImage(Month.BackgroundImage, AreaGrade())

            Dim dias As Date() = Dates
            Dim topoesquerdo As New StringFormat With {.Alignment = StringAlignment.Near, .LineAlignment = StringAlignment.Near}
            Dim embaixo As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Far}
            For i As Integer = 0 To 41
                Dim dia As Date = dias(i)
                Dim deoutromes As Boolean = dia.Month <> ActiveMonth.Month
                If deoutromes AndAlso Not ShowTrailingDates Then Continue For
                Dim celula As Rectangle = AreaCelula(i)
                Dim item As DateItem = Nothing
                If itens.TryGetValue(dia, item) Then
                    If item.BackColor1 <> Color.Empty AndAlso celula.Width > 0 AndAlso celula.Height > 0 Then
                        Using fundo As New LinearGradientBrush(celula, item.BackColor1, If(item.BackColor2 = Color.Empty, item.BackColor1, item.BackColor2), LinearGradientMode.Vertical)
                            g.FillRectangle(fundo, celula)
                        End Using
                    End If
                    If ImageList IsNot Nothing AndAlso item.ImageListIndex >= 0 AndAlso item.ImageListIndex < ImageList.Images.Count Then
                        Dim figura As Image = ImageList.Images(item.ImageListIndex)
                        g.DrawImage(figura, celula.Right - figura.Width - 1, celula.Top + 1)
                    End If
                    If Not String.IsNullOrEmpty(item.Text) Then
                        g.DrawString(item.Text, Month.TextFont, SystemBrushes.ControlText, celula, embaixo)
                    End If
                End If
                g.DrawString(dia.Day.ToString(), Month.DateFont, If(deoutromes, SystemBrushes.GrayText, SystemBrushes.ControlText), celula, topoesquerdo)
                If ShowToday AndAlso dia = Date.Today Then
                    g.DrawRectangle(Pens.Red, celula.Left, celula.Top, celula.Width - 1, celula.Height - 1)
                End If
                If selecionada.HasValue AndAlso dia = selecionada.Value Then
                    Using borda As New Pen(SystemColors.Highlight, 2)
                        g.DrawRectangle(borda, celula.Left + 1, celula.Top + 1, celula.Width - 2, celula.Height - 2)
                    End Using
                End If
            Next

            If ShowFooter Then
                g.DrawString("Hoje: " & Date.Today.ToString("d", _culture), Footer.Font, SystemBrushes.ControlText, AreaRodape(), centro)
            End If
        End Sub

#End Region

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            Dim primeiro As New Date(ActiveMonth.Year, ActiveMonth.Month, 1)
            If AreaCabecalho().Contains(e.Location) Then
                Dim outro As Date
                If e.X < SETA Then
                    outro = primeiro.AddMonths(-1)
                ElseIf e.X >= ClientSize.Width - SETA Then
                    outro = primeiro.AddMonths(1)
                Else
                    Exit Sub
                End If
                ' The months that hold a day between MinDate and MaxDate can be shown.
                If outro.AddMonths(1).AddDays(-1) < MinDate.Date OrElse outro > MaxDate.Date Then Exit Sub
                MostrarMes(outro.Month, outro.Year)
                Invalidate()
                Exit Sub
            End If
            If Not AreaGrade().Contains(e.Location) Then Exit Sub
            Dim dias As Date() = Dates
            For i As Integer = 0 To 41
                If Not AreaCelula(i).Contains(e.Location) Then Continue For
                Dim dia As Date = dias(i)
                If dia.Month <> ActiveMonth.Month AndAlso Not (ShowTrailingDates AndAlso SelectTrailingDates) Then Exit Sub
                If Not DentroDoPeriodo(dia) Then Exit Sub
                SelectDate(dia)
                RaiseEvent DayClick(Me, New DayClickEventArgs(dia))
                Exit Sub
            Next
        End Sub

    End Class

End Namespace
