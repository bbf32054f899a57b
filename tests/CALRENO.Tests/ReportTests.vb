' The report window, from an assessment walked through sections 1-3 to the report page: RptSize's
' sizes, the preview's pages and zoom, the side buttons, and printing to the cups-pdf printer.
Public Class ReportTests
    ReadOnly Log As TextBox = Global.CALRENO.My.MyProject.Forms.FrmConsole.TxtConsole

    Public Sub New()
        ' Installed content: the tick and cross that mark activity pictures.
        For Each p In {"tick", "cross"}
            Dim f = IO.Path.Combine(CStr(LLN4U.Root), "content", "section3", "img", p & ".png")
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
            Using b As New Bitmap(40, 30) : b.Save(f, Imaging.ImageFormat.Png) : End Using
        Next
    End Sub

    ''' <summary>Message R1: picks the size on RptSize, runs act once on the Report window, closes it;
    ''' the side buttons' dialogs are answered OK (FrmBenchmarks "No benchmark"), others closed.
    ''' Returns the windows seen, each once.</summary>
    Private Function Show(size As Func(Of RptSize, Button), act As Action(Of Report)) As List(Of String)
        Dim acted = False
        Return Answer(Sub() Assessment.Home.MainScreen.PostWebMessage("R1"),
            Function(f)
                If TypeOf f Is RptSize Then
                    size(f).PerformClick()
                ElseIf TypeOf f Is Report Then
                    If acted Then Return True
                    acted = True
                    act(f)
                    CType(f, Report).BtnClose.PerformClick()
                Else
                    Dim ok = f.Controls.Find(If(TypeOf f Is FrmBenchmarks, "BtnNo", If(TypeOf f Is Adjustments, "BtnOk", "BtnApply")), True)
                    If ok.Length = 0 Then Return False
                    CType(ok(0), Button).PerformClick()
                End If
                Return True
            End Function).Distinct().ToList()
    End Function

    ''' <summary>The preview's page count, found with Next page (the preview stops at its last page).</summary>
    Private Shared Function Pages(r As Report) As Integer
        r.PrevReport.Refresh()
        Do
            Dim at = r.PrevReport.StartPage
            r.BtnNext.PerformClick()
            If r.PrevReport.StartPage = at Then Return at + 1
        Loop
    End Function

    <Fact>
    Public Sub EachSizeGivesItsPartsAndThePreviewPagesAndZooms()
        Assessment.WalkToReport()
        Dim counts As New List(Of Integer), back As New List(Of Integer), zoom As New List(Of Double), steps As New List(Of String)
        For Each size As Func(Of RptSize, Button) In {Function(s As RptSize) s.BtnSml, Function(s As RptSize) s.BtnMed, Function(s As RptSize) s.BtnLrg}
            Log.Clear()
            Show(size, Sub(r)
                           counts.Add(Pages(r))
                           r.BtnPrev.PerformClick()
                           back.Add(r.PrevReport.StartPage)
                           r.BtnZoomIn.PerformClick()
                           zoom.Add(r.PrevReport.Zoom)
                           r.BtnZoomOut.PerformClick()
                           zoom.Add(r.PrevReport.Zoom)
                       End Sub)
            steps.Add(String.Join(" ", {"SkillHeading", "IndicatorHeading", "HeadingSection1", "WritingActivityHeading", "HeadingSection2", "Activity3HeadingBig", "RecommendHeading"}.Where(Function(x) Log.Text.Contains(x & " ("))))
        Next
        Assert.Equal({"", "SkillHeading IndicatorHeading", "SkillHeading IndicatorHeading HeadingSection1 WritingActivityHeading HeadingSection2 Activity3HeadingBig RecommendHeading"}, steps)
        Assert.True(counts(0) = 1 And counts(1) > 1 And counts(2) > counts(1), String.Join(",", counts))
        Assert.Equal(counts.Select(Function(c) Math.Max(c - 2, 0)), back)
        Assert.Equal({0.825, 0.7425}, zoom.Take(2).Select(Function(z) Math.Round(z, 4)))
    End Sub

    <Fact>
    Public Sub SideButtonsOpenTheirDialogsAndOKRedrawsThePreview()
        Assessment.WalkToReport()
        Dim redrawn As New List(Of Boolean)
        Dim seen = Show(Function(s As RptSize) s.BtnMed,
            Sub(r)
                r.PrevReport.Refresh()
                For Each b In {r.BtnAdjust, r.BtnBenchmarks, r.BtnContent, r.BtnFormat}
                    Log.Clear()
                    b.PerformClick()
                    r.PrevReport.Refresh()
                    redrawn.Add(Log.Text.Contains("NONE (1)"))
                Next
                r.BtnDoc.PerformClick()
                r.BtnExport.PerformClick()
            End Sub)
        Assert.Equal({"RptSize", "Report", "Adjustments", "FrmBenchmarks", "Settings", "FrmFont", "FrmDocs", "DlgExport"}, seen)
        Assert.Equal({True, True, True, True}, redrawn)
    End Sub

    <Fact>
    Public Sub WithTheMapsOffSpeakingStaysAndWritingKeepsItsLineBreaks()
        Assessment.WalkToReport()
        Show(Function(s As RptSize) s.BtnLrg, Sub(r)
                                       Global.CALRENO.My.MyProject.Forms.Settings.ChkMap.Checked = False
                                       r.BtnContent.PerformClick()
                                       Log.Clear()
                                       r.PrevReport.Refresh()
                                   End Sub)
        Assert.Contains("MapHeadingSpk (", Log.Text)
        Assert.DoesNotContain("MapSection1 (", Log.Text)
        Dim writing = Report.CleanWritingTask()
        Assert.Contains("Step one" & vbNewLine & "Step two", writing)
        Assert.DoesNotContain("\n", writing)
        Assert.Contains("Type: Procedural" & vbLf & "Purpose: Explain instructions", writing)
        Assert.Contains("Type: Email" & vbLf & "Purpose: Email", writing)
    End Sub

    <Fact>
    Public Sub PrintWritesThePreviewPagesToTheCupsPdfPrinter()
        Assessment.WalkToReport()
        Dim dir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before = If(IO.Directory.Exists(dir), IO.Directory.GetFiles(dir), {})
        Dim preview = 0
        Show(Function(s As RptSize) s.BtnLrg, Sub(r)
                                       preview = Pages(r)
                                       r.BtnPrint.PerformClick()
                                   End Sub)
        Dim text = ""
        For i = 1 To 60
            Threading.Thread.Sleep(500)
            Dim pdf = If(IO.Directory.Exists(dir), IO.Directory.GetFiles(dir, "*.pdf").Except(before).FirstOrDefault(), Nothing)
            If pdf Is Nothing Then Continue For
            Dim p = Process.Start(New ProcessStartInfo("pdftotext", $"""{pdf}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode = 0 Then Exit For
        Next
        Dim printed = text.TrimEnd(ChrW(12)).Split(ChrW(12))
        Assert.Equal(preview, printed.Length)
        Assert.Contains("Skills Assessment", printed.First())
        Assert.Contains("Compiled using", printed.Last())
    End Sub
End Class
