Option Strict On
Option Explicit On


Namespace My

    ' The program starts at the welcome window, which opens the main window and closes itself;
    ' the main window goes back to it, so the program ends only when the last window closes.
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Carbon.FrmBoasVindas
        End Sub
    End Class
End Namespace
