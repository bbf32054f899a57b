''' <summary>
''' Checking ChkNo turns off the recording-finished notice, saving "False" to the mic setting and
''' unticking Settings.ChkRecTell; unchecking saves "True" and ticks it again.
''' </summary>
Public Class DlgRecFin

    Private Sub ChkNo_CheckedChanged(sender As Object, e As EventArgs) Handles ChkNo.CheckedChanged
        If ChkNo.Checked = True Then
            Settings.SetMicSetting("Tell_me_when_recording_has_finished", "False")
            Settings.ChkRecTell.Checked = False
        Else
            Settings.SetMicSetting("Tell_me_when_recording_has_finished", "True")
            Settings.ChkRecTell.Checked = True
        End If
    End Sub
End Class
