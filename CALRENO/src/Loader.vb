''' <summary>
''' Zeroes the progress bar, then checks it on each timer tick, stopping the timer and closing the
''' form once it reads exactly 71.
''' </summary>
Public Class Loader
    Private Sub Loader_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PrgExport.Value = 0
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        If PrgExport.Value = 71 Then
            Timer.Stop()
            Me.Close()
        End If
    End Sub
End Class
