''' <summary>
''' Clicking Yes passes the installer download address to the shell's default handler and closes
''' this form. If that fails, it shows a warning with the error text and the form stays open.
''' </summary>
Public Class FrmUpdate

    Private Sub BtnYes_Click(sender As Object, e As EventArgs) Handles BtnYes.Click
        Try
            Process.Start(New ProcessStartInfo("https://www.training-downloads.example/CALRENO/download/v3/CALRENO-installer.exe") With {.UseShellExecute = True})
            Me.Close()
        Catch ex As Exception
            MsgBox("Unable to open the V3 download. " & ex.Message, vbExclamation)
        End Try
    End Sub

End Class
