' The report window, from an assessment walked through sections 1-3 to the report page: RptSize's
' sizes, the preview's pages and zoom, the side buttons, and printing to the cups-pdf printer.
Public Class ReportTests
    ReadOnly Log As TextBox = Global.CALRENO.My.MyProject.Forms.FrmConsole.TxtConsole

    Public Sub New()
        ' Installed content: the tick and cross that mark activity pictures, in colours found nowhere else.
        For Each p In {"tick", "cross"}
            Dim f = IO.Path.Combine(CStr(LLN4U.Root), "content", "section3", "img", p & ".png")
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
            Using b As New Bitmap(40, 30), g = Graphics.FromImage(b)
                g.Clear(If(p = "tick", Color.Lime, Color.Red))
                b.Save(f, Imaging.ImageFormat.Png)
            End Using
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

    ''' <summary>The preview's pages as drawn (Mono's PrintPreviewControl keeps them in page_infos).</summary>
    Private Shared Function Preview(r As Report) As Bitmap()
        r.PrevReport.Refresh()
        Dim pages = GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(r.PrevReport)
        Return CType(pages, Printing.PreviewPageInfo()).Select(Function(p) CType(p.Image, Bitmap)).ToArray()
    End Function

    ''' <summary>The picture's pixels, row by row, as ARGB values.</summary>
    Private Shared Function Pixels(b As Bitmap) As Integer()
        Dim data = b.LockBits(New Rectangle(Point.Empty, b.Size), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim all(b.Width * b.Height - 1) As Integer
        For y = 0 To b.Height - 1
            Runtime.InteropServices.Marshal.Copy(data.Scan0 + y * data.Stride, all, y * b.Width, b.Width)
        Next
        b.UnlockBits(data)
        Return all
    End Function

    ''' <summary>For each row of the picture, how many runs of black pixels it has of the given length:
    ''' the map's benchmark line is dotted in runs of 3, its score line dash-dotted in runs of 15.</summary>
    Private Shared Function Runs(b As Bitmap, length As Integer) As Integer()
        Dim px = Pixels(b)
        Return Enumerable.Range(0, b.Height).Select(
            Function(y)
                Dim count = 0, run = 0
                For x = 0 To b.Width
                    Dim c = If(x < b.Width, Color.FromArgb(px(y * b.Width + x)), Color.White)
                    If c.A > 128 AndAlso CInt(c.R) + c.G + c.B < 150 Then
                        run += 1
                    Else
                        If run = length Then count += 1
                        run = 0
                    End If
                Next
                Return count
            End Function).ToArray()
    End Function

    ''' <summary>The tick (T) and cross (C) marks on the pages, in reading order.</summary>
    Private Shared Function Marks(pages As Bitmap()) As String
        Dim found = ""
        For Each page In pages
            Dim px = Pixels(page), last = ""
            For y = 0 To page.Height - 1
                Dim row = New ArraySegment(Of Integer)(px, y * page.Width, page.Width)
                Dim mark = If(row.Contains(Color.Lime.ToArgb()), "T", If(row.Contains(Color.Red.ToArgb()), "C", ""))
                If mark <> "" AndAlso mark <> last Then found &= mark
                last = mark
            Next
        Next
        Return found
    End Function

    ''' <summary>Print on the Report window (size Large) after act; the pages cups-pdf writes, as pdftotext reads them.</summary>
    Private Function Printed(act As Action(Of Report)) As String()
        Dim dir = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before = If(IO.Directory.Exists(dir), IO.Directory.GetFiles(dir), {})
        Show(Function(s As RptSize) s.BtnLrg, Sub(r)
                                       act(r)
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
        Return text.TrimEnd(ChrW(12)).Split(ChrW(12))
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
    Public Sub WithTheMapsAndWritingTasksOffSpeakingAndTheLaterSectionsStayAndWritingKeepsItsLineBreaks()
        Assessment.WalkToReport()
        ' Printed, as the preview stops at its 100-page limit in a dialog that redraws the preview.
        Show(Function(s As RptSize) s.BtnLrg, Sub(r)
                                       Global.CALRENO.My.MyProject.Forms.Settings.ChkMap.Checked = False
                                       Global.CALRENO.My.MyProject.Forms.Settings.ChkWtgTask.Checked = False
                                       Log.Clear()
                                       r.BtnPrint.PerformClick()
                                   End Sub)
        Assert.Contains("MapHeadingSpk (", Log.Text)
        Assert.DoesNotContain("MapSection1 (", Log.Text)
        Assert.DoesNotContain("WritingActivityHeading (", Log.Text)
        For Each part In {"HeadingSection2 (", "Activity3HeadingBig (", "RecommendHeading ("}
            Assert.Contains(part, Log.Text)
        Next
        Dim writing = Report.CleanWritingTask()
        Assert.Contains("Step one" & vbNewLine & "Step two", writing)
        Assert.DoesNotContain("\n", writing)
        Assert.Contains("Type: Procedural" & vbLf & "Purpose: Explain instructions", writing)
        Assert.Contains("Type: Email" & vbLf & "Purpose: Email", writing)
    End Sub

    <Fact>
    Public Sub PrintWritesThePreviewPagesToTheCupsPdfPrinter()
        Assessment.WalkToReport()
        Dim preview = 0
        Dim pdf = Printed(Sub(r) preview = Pages(r))
        Assert.Equal(preview, pdf.Length)
        Assert.Contains("Skills Assessment", pdf.First())
        Assert.Contains("Compiled using", pdf.Last())
    End Sub

    <Fact>
    Public Sub WritingTooLongForItsPageGoesOnInOrder()
        ' Section 1 with a first writing task of two long lines, too long for the rest of its page, then the guide's section 3.
        Assessment.Begin()
        Dim answer = String.Join(" ", Enumerable.Range(1, 250).Select(Function(i) $"a{i}")) & " \n " & String.Join(" ", Enumerable.Range(1, 400).Select(Function(i) $"w{i}"))
        Assessment.Send("01", "029", "032|[l1!]Learn to weld[l2!]Take a course[l3!]Good with tools", "07Instructions/" & answer, "08Email/Hi/Bye")
        Assessment.Section3()
        Dim text = String.Join("", Printed(Sub(r)
                                           End Sub))
        Dim last = text.IndexOf("w400"), following = text.IndexOf("Writing task 2")
        Assert.True(last > 0 And following > last, $"w400 at {last}, the next task at {following}")
    End Sub

    <Fact>
    Public Sub TheSection1MapDrawsTheBenchmarkOnTheScoresScale()
        ' The industry's default course asks level 2 of learning, writing and speaking; the walk
        ' scores writing and speaking at level 1.
        Assessment.Start()
        Dim courses = IO.Path.Combine(FrmMenu.DataRoot, "courses")
        IO.Directory.CreateDirectory(courses)
        Call <course><code>MIN1</code><name>Drilling</name><ind>Mining</ind><default>true</default><lrg>Level 2</lrg><rdg>None</rdg>
                 <wtg>Level 2</wtg><ocm>Level 2</ocm><num>None</num><dig>None</dig></course>.Save(IO.Path.Combine(courses, "MIN1.crs"))
        Assessment.Send("00|Kim|Guide|1/1/2025||Mining|F")
        Assessment.Section1()
        Assessment.Section2()
        Assessment.Section3()
        Dim pages As Bitmap() = {}
        Show(Function(s As RptSize) s.BtnLrg, Sub(r) pages = Preview(r))
        ' The preview's map page, and the map exports draw.
        For Each map In {pages.OrderByDescending(Function(p) Runs(p, 3).Max()).First(), Artist.DrawSection1Map(800, 600)}
            Dim dots = Runs(map, 3), dashes = Runs(map, 15)
            Assert.True(Array.IndexOf(dots, dots.Max()) < Array.IndexOf(dashes, dashes.Max()), "the level 2 benchmark lies above the level 1 scores")
        Next
    End Sub

    <Fact>
    Public Sub ActivityPicturesCarryTheirOwnMarksAndKeepTheirColours()
        ' Section 3 before section 2, so the guide's rows come first in History; a Custom report
        ' of every part, the maps too.
        Assessment.Begin()
        Assessment.Section1()
        Assessment.Section3()
        Assessment.Section2()
        Dim shown = ""
        Show(Function(s As RptSize) s.BtnCust, Sub(r)
                                       shown = Marks(Preview(r))
                                       Try ' the report's greyscale switch, redrawn
                                           Report.Greyscale = True
                                           r.BtnContent.PerformClick()
                                           r.PrevReport.Refresh()
                                       Finally
                                           Report.Greyscale = False
                                       End Try
                                   End Sub)
        Assert.Equal(String.Concat(LLN4U.History.Where(Function(h) h(5) = 2).Select(Function(h) If(CBool(h(1)), "T", "C"))), shown)
        ' The guide's pictures shown in grey keep their colours.
        Assert.All(LLN4U.History.Where(Function(h) h(5) = 3), Sub(h) Assert.Contains(Pixels(h(4)), Function(p) Color.FromArgb(p).R <> Color.FromArgb(p).B))
    End Sub
End Class
