''' <summary>
''' Clicking BtnResume resumes the recording and closes the dialog; if resuming throws, the error is
''' shown and the dialog stays open.
''' </summary>
Public Class DlgRecPause
    Private Sub BtnResume_Click(sender As Object, e As EventArgs) Handles BtnResume.Click
        Try
            Recording.ResumeRecording()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Unable to resume recording")
            Return
        End Try
        Me.Close()
    End Sub
End Class
