''' <summary>
''' Prints the form as a picture of itself: clicking the print button hides the command panel,
''' widens the form when the receipt panel is visible, copies the screen area under the form into a
''' bitmap, prints it and closes. CapturarForm must run before PrintDocument1.Print, because the
''' PrintPage handler draws the bitmap it stores.
''' </summary>
Public Class frmprint

    ''' <summary>
    ''' The latest screen capture, written by CapturarForm and read by the PrintPage handler.
    ''' </summary>
    Dim Captura As Bitmap

    Private Sub framerecibocarbonclub_Paint(sender As Object, e As PaintEventArgs) Handles framerecibocarbonclub.Paint

    End Sub

    Private Sub cmdimprimir_Click(sender As Object, e As EventArgs) Handles cmdimprimir.Click
        ' Hidden first so the buttons do not appear in the captured image.
        framecomando.Visible = False
        If framerecibocarbonclub.Visible Then
            Me.Width = 760
            framesegundavia.Visible = True
        End If

        If framejustificativaponto.Visible Then

        End If

        If framelicencacarbonsystem.Visible = True Then
        End If

        DoEvents()
        CapturarForm()
        PrintDocument1.Print()
        DoEvents()

        Me.Close()
    End Sub

    Private Sub cmdcancela_Click(sender As Object, e As EventArgs) Handles cmdcancela.Click
        Me.Close()
    End Sub

    Private Sub lbldescricao0_Click(sender As Object, e As EventArgs) Handles lbldescricao0.Click

    End Sub

    Private Sub frmprint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.AcceptButton = cmdimprimir
        Me.CancelButton = cmdcancela
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles lbljustificativa.Click

    End Sub

    Private Sub framejustificativaponto_Paint(sender As Object, e As PaintEventArgs) Handles framejustificativaponto.Paint

    End Sub

    Private Sub framelicencacarbonsystem_Paint(sender As Object, e As PaintEventArgs) Handles framelicencacarbonsystem.Paint

    End Sub

    Private Sub framecomando_Paint(sender As Object, e As PaintEventArgs) Handles framecomando.Paint

    End Sub

    Private Sub lblnomecliente1_Click(sender As Object, e As EventArgs) Handles lblnomecliente1.Click

    End Sub

    Private Sub framecartaoidentificacao_Paint(sender As Object, e As PaintEventArgs) Handles framecartaoidentificacao.Paint

    End Sub


    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Drawn unscaled, offset 20 units from the page's top-left corner.
        e.Graphics.DrawImage(Captura, 20, 20)
    End Sub

    Private Sub CapturarForm()
        Captura = New Bitmap(Me.Width, Me.Height)
        Using g As Graphics = Graphics.FromImage(Captura)
            ' This copies screen pixels, so anything covering the form, or any part of it off
            ' screen, ends up in the printout.
            g.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, Me.Size)
        End Using
    End Sub


End Class
