''' <summary>
''' Dialog that asks whether to record the speaking section. Each answer sets the Settings form's
''' record checkbox and the matching mic setting together, and any error there is ignored. The test
''' button opens the recording test dialog, and the "don't ask" box controls whether this question
''' is asked again.
''' </summary>
Public Class DlgRecStart

    Private Sub BtnYes_Click(sender As Object, e As EventArgs) Handles BtnYes.Click
        Try
            With Settings
                ' The checkbox and the stored value are written together so the Settings form
                ' shows what was saved.
                .ChkRecord.Checked = True
                .SetMicSetting("Record_speaking_section", "True")
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnNo_Click(sender As Object, e As EventArgs) Handles BtnNo.Click
        Try
            With Settings
                .ChkRecord.Checked = False
                .SetMicSetting("Record_speaking_section", "False")
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnTest_Click(sender As Object, e As EventArgs) Handles BtnTest.Click
        DlgRecTest.ShowDialog()
    End Sub

    Private Sub ChkNoAsk_CheckedChanged(sender As Object, e As EventArgs) Handles ChkNoAsk.CheckedChanged
        ' The setting is the inverse of this box: ticking it stores Ask_to_record as False and
        ' unticks the Settings form's matching box.
        If ChkNoAsk.Checked() Then
            Settings.SetMicSetting("Ask_to_record", "False")
            Settings.ChkRecAsk.Checked = False
        Else
            Settings.SetMicSetting("Ask_to_record", "True")
            Settings.ChkRecAsk.Checked = True
        End If
    End Sub
End Class
