''' <summary>
''' The report-size dialog shown before the report. Each size ticks the parts of the report on
''' Settings' report tab; Custom opens that tab, as Report's Content button does.
''' </summary>
Public Class RptSize
    Private Sub BtnSize_Click(sender As Object, e As EventArgs) Handles BtnSml.Click, BtnMed.Click, BtnLrg.Click
        ' 1 small: overview only; 2 medium: also the skill and indicator breakdowns; 3 large: all.
        Dim size As Integer = Array.IndexOf({BtnSml, BtnMed, BtnLrg}, sender) + 1
        With Settings
            ' The section boxes go first: their handlers overwrite the boxes that depend on them.
            For Each chk In {.ChkS1, .ChkS2, .ChkS3, .ChkMap, .CheckSpkAct, .ChkLrgPlan, .ChkWtgTask, .ChkBrkSkillRec, .ChkRepAssCand, .ChkRepAssAss}
                chk.Checked = size > 2
            Next
            For Each chk In {.ChkBrkSkill, .ChkBrkSkillOverview, .ChkBrkSkillSpiky, .ChkBrkInd, .ChkBrkIndOverview, .ChkBrkIndComments, .ChkBrkIndRef}
                chk.Checked = size > 1
            Next
            For Each chk In {.ChkRepOverview, .ChkRepCand, .ChkRepSpike1, .ChkRepBench}
                chk.Checked = True
            Next
        End With
    End Sub

    Private Sub BtnCust_Click(sender As Object, e As EventArgs) Handles BtnCust.Click
        Settings.TabSettings.SelectTab(2)
        Settings.ShowDialog()
    End Sub
End Class
