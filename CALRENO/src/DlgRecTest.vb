''' <summary>
''' Microphone test: Record starts recording and a countdown, and either Stop or the countdown
''' ending calls FinishAndPlay, which passes test.wav under FrmMenu.DataRoot to SaveTestRecording.
''' The button caption serves as the state, and closing stops the timer and recording.
''' </summary>
Public Class DlgRecTest
    Dim Ticker As Byte = 0
    Private Sub BtnRec_Click(sender As Object, e As EventArgs) Handles BtnRec.Click
        Try
            ' The caption is the state flag, so any other caption does nothing.
            Select Case BtnRec.Text
                Case "Record"
                    Ticker = 10
                    Timer.Start()
                    LblRec.Text = "Say something"
                    BtnRec.Text = "Stop"
                    StartRecording()
                Case "Stop"
                    FinishAndPlay()
            End Select
        Catch ex As Exception
            Timer.Stop()
            LblRec.Text = "Press to record"
            BtnRec.Text = "Record"
            MsgBox(ex.Message(), MsgBoxStyle.Exclamation, "Error")

        End Try
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        ' Example: starting from 10, ticks six to ten count Ticker down from 4 to 0 on the label,
        ' and the eleventh tick finishes. Errors here go to the label rather than a message box.
        If Ticker = 0 Then
            Try
                FinishAndPlay()
            Catch ex As Exception
                LblRec.Text = ex.Message
            End Try
        Else
            Ticker -= 1
            If Ticker < 5 Then LblRec.Text = $"Say something ({Ticker})"
        End If
    End Sub

    Private Sub FinishAndPlay()
        Timer.Stop()
        Dim output_file As String = $"{FrmMenu.DataRoot}\test.wav"
        LblRec.Text = "Listen to the audio playback"
        ' Repaints now, because the UI thread cannot redraw while SaveTestRecording runs.
        LblRec.Refresh()
        SaveTestRecording(output_file)
        BtnRec.Text = "Record"
        LblRec.Text = "Audio should have played back"
    End Sub

    Private Sub DlgRecTest_Closing(sender As Object, e As EventArgs) Handles Me.Closing
        Timer.Stop()
        ' The form is shown again as it is, so it is reset for the next opening.
        LblRec.Text = "Press to record"
        BtnRec.Text = "Record"
        Try
            StopRecording()
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Exclamation, "Unable to close recording device")
        End Try

    End Sub
End Class
