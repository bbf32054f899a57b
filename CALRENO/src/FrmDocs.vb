''' <summary>
''' Each button passes a fixed web address of a PDF reference document to Process.Start, so the
''' document opens outside this form; the three handlers share no state and can run in any order.
''' </summary>
Public Class FrmDocs
    Private Sub BtnACSF_Click(sender As Object, e As EventArgs) Handles BtnACSF.Click
        Process.Start("https://www.dewr.gov.au/download/6976/australian-core-skills-framework/10893/document/pdf/en")
    End Sub

    Private Sub BtnDLSF_Click(sender As Object, e As EventArgs) Handles BtnDLSF.Click
        Process.Start("https://www.dewr.gov.au/download/7490/digital-literacy-skills-framework/24101/document/pdf/en")

    End Sub

    Private Sub BtnP1_Click(sender As Object, e As EventArgs) Handles BtnP1.Click
        Process.Start("https://www.dewr.gov.au/download/7109/acsf-prelevel-1-2017/11126/document/pdf/en")
    End Sub
End Class
