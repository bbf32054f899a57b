''' <summary>
''' When this form loads, it hides the main screen held by FrmMenu so that it stays out of view.
''' </summary>
Public Class FrmDebugStartup
    Private Sub FrmDebugStartup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FrmMenu.MainScreen.Visible = False
    End Sub

End Class
