Public Class Idle
    ''' <summary>
    ''' Counts consecutive calls whose position matched the previous one; it is reset on any
    ''' movement and after each pause.
    ''' </summary>
    Public Shared IdleTally As Byte = 0
    Public Shared LastX As Integer = 0
    Public Shared LastY As Integer = 0
    Public Shared Sub CheckForTicks(x As Integer, y As Integer, t As Timer)
        Try
            If x = LastX And y = LastY Then            '10 consecutive recording intervals with no motion will pause the recording
                IdleTally = IdleTally + 1
            Else
                IdleTally = 0
            End If

            If IdleTally = 10 Then
                Recording.PauseRecording()
                ' The timer is stopped while the modal dialog is open so no ticks arrive, then
                ' restarted once the dialog closes.
                t.Stop()
                DlgRecPause.ShowDialog()
                t.Start()
                IdleTally = 0
            End If
            LastX = x
            LastY = y
        Catch ex As Exception
            IdleTally = 0
            t.Stop()
            ' A failure while stopping is ignored so the message box still appears.
            Try
                Recording.StopRecording()
            Catch
            End Try
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Recording paused unexpectedly")
        End Try
    End Sub
End Class
