''' <summary>
''' Both buttons close this form, then open a web page or show the PDF picker.
''' </summary>
Public Class FrmPrinter

    Private Sub BtnInstall_Click(sender As Object, e As EventArgs) Handles BtnInstall.Click
        Close()
        Process.Start("https://www.pdfhelp.example/CALRENO/pdfList.html")
    End Sub

    Private Sub BtnAlready_Click(sender As Object, e As EventArgs) Handles BtnAlready.Click
        Close()
        ' ShowDialog blocks here until the PDF picker is closed.
        FrmSelectPdf.ShowDialog()
    End Sub
End Class
